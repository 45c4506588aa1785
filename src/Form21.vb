''' <summary>
''' Form21 makes the B problems (因数分解を使った解き方). Each Nijiequ2n leaves a new random
''' problem in dai and its answer in kota.
''' </summary>
Public Class Form21
    Inherits Form

    Private rnd As New Random

    Public dai As String, kota As String

    ''' <summary>
    ''' Two different whole roots, each from ±1 to ±9.
    ''' </summary>
    Private Sub Nekko(ByRef r As Integer, ByRef s As Integer)
        Do
            r = Pm(rnd, 1, 9) : s = Pm(rnd, 1, 9)
        Loop Until r <> s
    End Sub

    'B1 (x+p)(x+q)=0
    Public Sub Nijiequ21()
        Dim p, q As Integer
        Nekko(p, q)
        dai = "(x" & Kou(p, "", False) & ")(x" & Kou(q, "", False) & ")=0"
        kota = Futatu(-p, 1, -q, 1)
    End Sub

    'B2 x^+bx=0
    Public Sub Nijiequ22()
        Dim b As Integer = Pm(rnd, 1, 30)
        dai = "x^" & Kou(b, "x", False) & "=0"
        kota = Futatu(0, 1, -b, 1)
    End Sub

    'B3 x^+bx+c=0
    Public Sub Nijiequ23()
        Dim r, s As Integer
        Nekko(r, s)
        dai = Siki(1, -r - s, r * s) & "=0"
        kota = Futatu(r, 1, s, 1)
    End Sub

    'B4 x^+bx+c=0（重解）
    Public Sub Nijiequ24()
        Dim r As Integer = Pm(rnd, 1, 20)
        dai = Siki(1, -2 * r, r * r) & "=0"
        kota = Futatu(r, 1, r, 1)
    End Sub

    'B5 ax^+bx+c=0（共通因数）
    Public Sub Nijiequ25()
        Dim a As Integer = rnd.Next(2, 6), r, s As Integer
        Nekko(r, s)
        dai = Siki(a, a * (-r - s), a * r * s) & "=0"
        kota = Futatu(r, 1, s, 1)
    End Sub

    'B6 x^+bx=c（移項してから）
    Public Sub Nijiequ26()
        Dim r, s As Integer
        Nekko(r, s)
        dai = "x^" & Kou(-r - s, "x", False) & "=" & -r * s
        kota = Futatu(r, 1, s, 1)
    End Sub

    'B7 x(x+b)=c
    Public Sub Nijiequ27()
        Dim r, s As Integer
        Do
            Nekko(r, s)
        Loop Until r + s <> 0
        dai = "x(x" & Kou(-r - s, "", False) & ")=" & -r * s
        kota = Futatu(r, 1, s, 1)
    End Sub

End Class
