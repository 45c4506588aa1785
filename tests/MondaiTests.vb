''' <summary>
''' 印刷実行 and the 21 problem generators behind it.
''' </summary>
Public Class MondaiTests
    Inherits Gamen

    Public Shared Iterator Function Codes() As IEnumerable(Of Object())
        For Each c In "ABC"
            For n = 1 To 7
                Yield {"Form35", c & n}
                If c = "A"c Then Yield {"Form15", c & n}
            Next
        Next
        ' A code typed in lowercase passes the list check and must give problems too.
        Yield {"Form15", "a2"}
        Yield {"Form35", "c3"}
    End Function

    <Theory, MemberData(NameOf(Codes))>
    Sub OneCodeInEverySlotGivesThirtyDifferentSolvedProblems(name As String, code As String)
        Dim f = Hiraku(name)
        ' The code goes into the edit box, as typing puts it there. Setting Text would pick the
        ' list item that matches it in any case.
        Dim box = GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For n = 1 To 30
            CType(box.GetValue(Waku(f, n)), TextBox).Text = code
        Next
        Assert.Empty(Osu(f, 1))
        Dim mondai As String() = CObj(f).mondai, kotae As String() = CObj(f).monkotas
        Assert.Equal(30, mondai.Skip(1).Take(30).Distinct().Count())
        For n = 1 To 30
            Tokeru(mondai(n), kotae(n))
        Next
    End Sub

    <Theory>
    <InlineData("Form15", "B1")>
    <InlineData("Form35", "D1")>
    Sub AnUnlistedCodeStopsThePrintRun(name As String, code As String)
        Dim f = Hiraku(name)
        Waku(f, 7).Text = code
        Assert.Equal({"(7)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい"}, Osu(f, 1))
        Dim mondai As String() = CObj(f).mondai
        Assert.True(mondai.All(Function(m) m Is Nothing))
        Assert.Single(Application.OpenForms)
    End Sub

    ''' <summary>
    ''' Checks the problem's terms, and that the answer solves it: each root, put in for x, makes
    ''' both sides equal, there are as many roots as the equation has, two roots stand ascending,
    ''' and no root keeps a square factor nor a fraction a common factor.
    ''' </summary>
    Private Shared Sub Tokeru(dai As String, kota As String)
        Assert.DoesNotMatch("(^|\D)[01]x|[+-][+-]|[=(]\+|[+-]0(\D|$)|\s", dai)
        Dim sides = dai.Split("="c)
        Dim f As Func(Of Double, Double) = Function(x) Atai(sides(0), x) - Atai(sides(1), x)
        Assert.StartsWith("x=", kota)
        Dim roots As New List(Of Double)
        For Each part In kota.Substring(2).Split({", "}, StringSplitOptions.None)
            Dim s = Regex.Replace(Regex.Replace(part, "&(\d+)&", "√$1"), "#(.*?)/(.*?)#", "($1)/($2)")
            For Each sign In If(s.Contains("Æ"), {"+", "-"}, {""})
                roots.Add(Atai(s.Replace("Æ", sign), 0))
            Next
        Next
        For Each r In roots
            Assert.InRange(f(r), -0.000001, 0.000001)
        Next
        Dim c = f(0), b = (f(1) - f(-1)) / 2, a = (f(1) + f(-1)) / 2 - c
        Assert.Equal(If(b * b = 4 * a * c, 1, 2), roots.Distinct().Count())
        If kota.Contains(", ") Then Assert.True(roots(0) < roots(1), kota)

        For Each m As Match In Regex.Matches(kota, "[√&](\d+)")
            Dim r = CInt(m.Groups(1).Value)
            Assert.True(r > 1 AndAlso Enumerable.Range(2, 15).All(Function(k) r Mod (k * k) <> 0), kota)
        Next
        For Each m As Match In Regex.Matches(kota, "#([^/]*)/(\d+)#")
            Dim parts = Regex.Matches(Regex.Replace(Regex.Replace(m.Groups(1).Value, "(?<!\d)√", "1√"), "√\d+", ""), "\d+")
            Dim nums = parts.Cast(Of Match).Select(Function(x) CInt(x.Value)).Concat({CInt(m.Groups(2).Value)})
            Assert.True(m.Groups(2).Value <> "1" AndAlso nums.Aggregate(AddressOf Kouyaku) = 1, kota)
        Next
    End Sub

    Private Shared Function Kouyaku(a As Integer, b As Integer) As Integer
        Return If(b = 0, a, Kouyaku(b, a Mod b))
    End Function

    ''' <summary>
    ''' The value of one side at x: numbers, x, √n, brackets, ^ for a square, +, -, / and products
    ''' written side by side.
    ''' </summary>
    Private Shared Function Atai(s As String, x As Double) As Double
        Dim i = 0
        Dim v = Wa(s, i, x)
        Assert.Equal(s.Length, i)
        Return v
    End Function

    Private Shared Function Wa(s As String, ByRef i As Integer, x As Double) As Double
        Dim v As Double = 0
        Do
            Dim sign = 1
            If i < s.Length AndAlso "+-".Contains(s(i)) Then sign = If(s(i) = "-"c, -1, 1) : i += 1
            v += sign * Seki(s, i, x)
        Loop While i < s.Length AndAlso "+-".Contains(s(i))
        Return v
    End Function

    Private Shared Function Seki(s As String, ByRef i As Integer, x As Double) As Double
        Dim v = Kazu(s, i, x)
        Do While i < s.Length AndAlso Not "+-)".Contains(s(i))
            If s(i) = "/"c Then i += 1 : v /= Kazu(s, i, x) Else v *= Kazu(s, i, x)
        Loop
        Return v
    End Function

    Private Shared Function Kazu(s As String, ByRef i As Integer, x As Double) As Double
        Dim v As Double
        If s(i) = "("c Then
            i += 1
            v = Wa(s, i, x)
            Assert.Equal(")"c, s(i))
            i += 1
        ElseIf s(i) = "x"c Then
            i += 1
            v = x
        ElseIf s(i) = "√"c Then
            i += 1
            v = Math.Sqrt(Kazu(s, i, x))
        Else
            Dim j = i
            Do While i < s.Length AndAlso Char.IsDigit(s(i))
                i += 1
            Loop
            v = Double.Parse(s.Substring(j, i - j))
        End If
        If i < s.Length AndAlso s(i) = "^"c Then i += 1 : v *= v
        Return v
    End Function

End Class
