''' <summary>
''' Form11 makes the A problems (平方根の考えを使った解き方). Each Nijiequ1n leaves a new random
''' problem in dai and its answer in kota, in the markup that gyou2 and gyou23 draw.
''' </summary>
Public Class Form11
    Inherits Form

    Private rnd As New Random

    Public dai As String, kota As String

    'A1 ax^=b（整数の解）
    Public Sub Nijiequ11()
        Dim a As Integer = rnd.Next(1, 6), n As Integer = rnd.Next(1, 13)
        dai = Kou(a, "x^", True) & "=" & a * n * n
        kota = "x=Æ" & n
    End Sub

    'A2 x^=k（kは平方数でない）
    Public Sub Nijiequ12()
        Dim k As Integer
        Do
            k = rnd.Next(2, 100)
        Loop Until Murisu(k)
        dai = "x^=" & k
        kota = Kai(0, k, 1)
    End Sub

    'A3 ax^=b（分数の解）
    Public Sub Nijiequ13()
        Dim p, q As Integer
        Do
            q = rnd.Next(2, 10) : p = rnd.Next(1, 10)
        Loop Until Gcd(p, q) = 1
        dai = q * q & "x^=" & p * p
        kota = "x=Æ" & Bunsu(p, q)
    End Sub

    'A4 (x+p)^=q（qは平方数）
    Public Sub Nijiequ14()
        Dim p As Integer = Pm(rnd, 1, 9), n As Integer = rnd.Next(1, 10)
        dai = "(x" & Kou(p, "", False) & ")^=" & n * n
        kota = Futatu(-p - n, 1, -p + n, 1)
    End Sub

    'A5 (x+p)^=k（kは平方数でない）
    Public Sub Nijiequ15()
        Dim p As Integer = Pm(rnd, 1, 9), k As Integer
        Do
            k = rnd.Next(2, 51)
        Loop Until Murisu(k)
        dai = "(x" & Kou(p, "", False) & ")^=" & k
        kota = Kai(-p, k, 1)
    End Sub

    'A6 x^+bx=c（平方完成）
    Public Sub Nijiequ16()
        Dim h, c As Integer
        Do
            h = Pm(rnd, 1, 5) : c = Pm(rnd, 1, 20)
        Loop Until Murisu(h * h + c)
        dai = "x^" & Kou(2 * h, "x", False) & "=" & c
        kota = Kai(-h, h * h + c, 1)
    End Sub

    'A7 ax^=b（無理数の解）
    Public Sub Nijiequ17()
        Dim a, b As Integer
        Do
            a = rnd.Next(2, 10) : b = rnd.Next(1, 21)
        Loop Until b Mod a <> 0 And Murisu(a * b)
        dai = a & "x^=" & b
        kota = Kai(0, a * b, a)
    End Sub

End Class
