''' <summary>
''' What more than one problem generator (Form11, Form21, Form31) needs, written in the markup that
''' gyou2 and gyou23 draw, and the printing of a page that the four print forms share.
''' </summary>
Module Kyoutuu

    ''' <summary>
    ''' A whole number from ±lo to ±hi, for example Pm(rnd, 1, 9) gives -9 to -1 or 1 to 9.
    ''' </summary>
    Public Function Pm(rnd As Random, lo As Integer, hi As Integer) As Integer
        Return rnd.Next(lo, hi + 1) * (rnd.Next(2) * 2 - 1)
    End Function

    Public Function Gcd(a As Integer, b As Integer) As Integer
        Dim t As Integer
        Do While b <> 0
            t = a Mod b : a = b : b = t
        Loop
        Return Math.Abs(a)
    End Function

    ''' <summary>
    ''' True when n is positive and not a square, so that √n is irrational.
    ''' </summary>
    Public Function Murisu(n As Integer) As Boolean
        Return n > 0 AndAlso Int(Math.Sqrt(n)) ^ 2 <> n
    End Function

    ''' <summary>
    ''' Takes the square factors out of a root: n = m * m * r with r free of squares, so √12 gives m
    ''' = 2 and r = 3.
    ''' </summary>
    Public Sub Heihou(n As Integer, ByRef m As Integer, ByRef r As Integer)
        m = 1 : r = n
        For k As Integer = 2 To Int(Math.Sqrt(n))
            Do While r Mod (k * k) = 0
                r = r \ (k * k) : m = m * k
            Loop
        Next
    End Sub

    ''' <summary>
    ''' A term c times s (s is "x^", "x" or "" for a constant). A coefficient 1 is left out and -1 is
    ''' written "-", a zero term is "", and a term that is not the first carries its sign.
    ''' </summary>
    Public Function Kou(c As Integer, s As String, first As Boolean) As String
        If c = 0 Then Return ""
        Dim t As String = If(s <> "" And Math.Abs(c) = 1, s, Math.Abs(c) & s)
        If c < 0 Then Return "-" & t
        Return If(first, t, "+" & t)
    End Function

    ''' <summary>
    ''' The left side ax^+bx+c.
    ''' </summary>
    Public Function Siki(a As Integer, b As Integer, c As Integer) As String
        Return Kou(a, "x^", True) & Kou(b, "x", False) & Kou(c, "", False)
    End Function

    ''' <summary>
    ''' The reduced fraction p/q (q > 0): "-#1/2#", or a whole number when q divides p.
    ''' </summary>
    Public Function Bunsu(p As Integer, q As Integer) As String
        Dim g As Integer = Gcd(p, q)
        p = p \ g : q = q \ g
        If q = 1 Then Return CStr(p)
        Return If(p < 0, "-", "") & "#" & Math.Abs(p) & "/" & q & "#"
    End Function

    ''' <summary>
    ''' The answer with the rational roots p1/q1 and p2/q2, ascending, or once when they are equal.
    ''' </summary>
    Public Function Futatu(p1 As Integer, q1 As Integer, p2 As Integer, q2 As Integer) As String
        If p1 * q2 = p2 * q1 Then Return "x=" & Bunsu(p1, q1)
        If p1 * q2 > p2 * q1 Then Return "x=" & Bunsu(p2, q2) & ", " & Bunsu(p1, q1)
        Return "x=" & Bunsu(p1, q1) & ", " & Bunsu(p2, q2)
    End Function

    ''' <summary>
    ''' The answer x = (p ± √k) / d (k not a square, d > 0), with the square factors out of the root
    ''' and the whole divided through by gcd(p, m, d): "x=-3Æ&10&", "x=Æ#2√3/3#", "x=#-3Æ√5/2#".
    ''' </summary>
    Public Function Kai(p As Integer, k As Integer, d As Integer) As String
        Dim m, r As Integer
        Heihou(k, m, r)
        Dim g As Integer = Gcd(Gcd(p, m), d)
        p = p \ g : m = m \ g : d = d \ g
        Dim ms As String = If(m = 1, "", CStr(m))
        If d = 1 Then Return "x=" & If(p = 0, "", CStr(p)) & "Æ" & ms & "&" & r & "&"
        If p = 0 Then Return "x=Æ#" & ms & "√" & r & "/" & d & "#"
        Return "x=#" & p & "Æ" & ms & "√" & r & "/" & d & "#"
    End Function

    ''' <summary>
    ''' Prints a page on one sheet, scaled into the margins with its proportions kept.
    ''' </summary>
    Public Sub Insatu(e As Drawing.Printing.PrintPageEventArgs, img As Image)
        Dim r As Rectangle = e.MarginBounds
        Dim s As Single = Math.Min(r.Width / img.Width, r.Height / img.Height)
        e.Graphics.DrawImage(img, r.X, r.Y, img.Width * s, img.Height * s)
    End Sub

End Module
