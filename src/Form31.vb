''' <summary>
''' Form31 makes the C problems (解の公式を使った解き方). Each Nijiequ3n leaves a new random
''' problem in dai and its answer in kota.
''' </summary>
Public Class Form31
    Inherits Form

    Private rnd As New Random

    Public dai As String, kota As String

    ''' <summary>
    ''' ax^+bx+c=0 and its roots by the formula.
    ''' </summary>
    Private Sub Kousiki(a As Integer, b As Integer, c As Integer)
        dai = Siki(a, b, c) & "=0"
        kota = Kai(-b, b * b - 4 * a * c, 2 * a)
    End Sub

    'C1 x^+bx+c=0（bは奇数）
    Public Sub Nijiequ31()
        Dim b, c As Integer
        Do
            b = Pm(rnd, 1, 9) : c = Pm(rnd, 1, 9)
        Loop Until b Mod 2 <> 0 And Murisu(b * b - 4 * c)
        Kousiki(1, b, c)
    End Sub

    'C2 ax^+bx+c=0
    Public Sub Nijiequ32()
        Dim a, b, c As Integer
        Do
            a = rnd.Next(2, 6) : b = Pm(rnd, 1, 9) : c = Pm(rnd, 1, 9)
        Loop Until Murisu(b * b - 4 * a * c)
        Kousiki(a, b, c)
    End Sub

    'C3 x^+bx+c=0（bは偶数）
    Public Sub Nijiequ33()
        Dim b, c As Integer
        Do
            b = 2 * Pm(rnd, 1, 5) : c = Pm(rnd, 1, 9)
        Loop Until Murisu(b * b - 4 * c)
        Kousiki(1, b, c)
    End Sub

    'C4 ax^+bx+c=0（有理数の解）
    Public Sub Nijiequ34()
        Dim p, q, r, s As Integer
        Do
            p = rnd.Next(1, 4) : r = rnd.Next(1, 4) : q = Pm(rnd, 1, 5) : s = Pm(rnd, 1, 5)
        Loop Until p * r >= 2 And Gcd(p, q) = 1 And Gcd(r, s) = 1 And q * r <> s * p
        dai = Siki(p * r, p * s + q * r, q * s) & "=0"
        kota = Futatu(-q, p, -s, r)
    End Sub

    'C5 ax^+bx+c=0（bは偶数）
    Public Sub Nijiequ35()
        Dim a, b, c As Integer
        Do
            a = rnd.Next(2, 6) : b = 2 * Pm(rnd, 1, 5) : c = Pm(rnd, 1, 9)
        Loop Until Murisu(b * b - 4 * a * c)
        Kousiki(a, b, c)
    End Sub

    'C6 x^=bx+c（移項してから）
    Public Sub Nijiequ36()
        Dim b, c As Integer
        Do
            b = Pm(rnd, 1, 9) : c = Pm(rnd, 1, 9)
        Loop Until Murisu(b * b + 4 * c)
        dai = "x^=" & Kou(b, "x", True) & Kou(c, "", False)
        kota = Kai(b, b * b + 4 * c, 2)
    End Sub

    'C7 ax^+bx=c（移項してから）
    Public Sub Nijiequ37()
        Dim a, b, c As Integer
        Do
            a = rnd.Next(2, 6) : b = Pm(rnd, 1, 9) : c = Pm(rnd, 1, 9)
        Loop Until Murisu(b * b + 4 * a * c)
        dai = Kou(a, "x^", True) & Kou(b, "x", False) & "=" & c
        kota = Kai(-b, b * b + 4 * a * c, 2 * a)
    End Sub

End Class
