''' <summary>
''' The problem and answer sheets that 印刷実行 opens, their printing and the weight of their text.
''' </summary>
Public Class InsatuTests
    Inherits Gamen

    ''' <summary>
    ''' Returns the picture a sheet shows in its PictureBox1, as a Bitmap so that Pixels can read
    ''' it.
    ''' </summary>
    Private Shared Function Gazou(sheet As Form) As Bitmap
        Return CType(sheet.Controls("PictureBox1"), PictureBox).Image
    End Function

    <Theory>
    <InlineData("Form15")>
    <InlineData("Form35")>
    Sub PrintRunOpensTheProblemAndAnswerSheets(name As String)
        Dim f = Hiraku(name)
        ' The run is made twice, and neither run may show a message box. Sheet uses Single, so the
        ' lookups below also require that exactly one form titled 問題 and one titled 解答 are open
        ' after the second run.
        Assert.Empty(Osu(f, 1))
        Assert.Empty(Osu(f, 1))
        Dim mon = Gazou(Sheet("問題")), kai = Gazou(Sheet("解答"))
        Dim pm = Pixels(mon), pk = Pixels(kai)
        ' Each sheet must show, pixel for pixel, what peji draws now from the selection form's
        ' mondai or monkotas. CObj late-binds these members because f is typed as Form.
        Assert.True(pm.SequenceEqual(Pixels(CObj(f).peji(CObj(f).mondai, "次の二次方程式を解きなさい。"))))
        Assert.True(pk.SequenceEqual(Pixels(CObj(f).peji(CObj(f).monkotas, "解答"))))
        For n = 0 To 29
            ' The 30 cells sit in two columns of 15. For example, n = 16 gives column 1 and row 1,
            ' so the cell is at x = 680, y = 268, and it is 300 by 100.
            Dim cell As New Rectangle(60 + (n \ 15) * 620, 150 + (n Mod 15) * 118, 300, 100)
            Dim edge As New Rectangle(cell.Right - 8, cell.Top, 8, cell.Height)
            For Each page In {pm, pk}
                ' Sumi counts a pixel as dark when its first byte is below 128. The range runs
                ' from some ink up to the whole 30000 pixels of the cell, and the last 8 columns
                ' of the cell must stay blank. mon.Width is used for both pages.
                Assert.InRange(Sumi(page, mon.Width, cell), 100, 30000)
                Assert.Equal(0, Sumi(page, mon.Width, edge))
            Next
        Next
    End Sub

    <Theory>
    <InlineData("Form15")>
    <InlineData("Form35")>
    Sub EachSheetPrintsItsPageOnOnePdfPage(name As String)
        ' Only files that were not in the PDF folder before the prints are counted.
        Dim pdf = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        Dim before = pdf.GetFiles().Select(Function(x) x.Name).ToList()
        Osu(Hiraku(name), 1)
        For Each title In {"問題", "解答"}
            Assert.Empty(Osu(Sheet(title), 1))
        Next
        Dim made As String() = {}
        ' The folder is polled every 500 ms, up to 120 times, until two new files are found that
        ' both end with %%EOF.
        For t = 1 To 120
            Threading.Thread.Sleep(500)
            ' Code page 28591 maps each byte to one character, so the binary parts of a PDF still
            ' read as text.
            made = pdf.GetFiles().Where(Function(x) Not before.Contains(x.Name)).Select(Function(x) File.ReadAllText(x.FullName, Text.Encoding.GetEncoding(28591))).ToArray()
            If made.Length = 2 AndAlso made.All(Function(x) x.TrimEnd().EndsWith("%%EOF")) Then Exit For
        Next
        Assert.Equal(2, made.Length)
        For Each x In made
            ' The \b keeps /Pages from matching, so each file must hold exactly one page object.
            Assert.Single(Regex.Matches(x, "/Type\s*/Page\b"))
        Next
    End Sub

    ''' <summary>
    ''' A root over a longer denominator keeps its bar, and an arc stays over its text when the
    ''' text starts right of 0, in both of gyou2 and gyou23.
    ''' </summary>
    <Theory>
    <InlineData("Form15")>
    <InlineData("Form35")>
    Sub TheRootBarAndTheArcAreDrawnOverTheirText(name As String)
        Dim f As Object = Hiraku(name)
        Dim field = Function(n As String) f.GetType().GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
        For Each n In {"", "3"}
            ' An empty n picks img, g and gyou2, and "3" picks img3, g3 and gyou23.
            Dim img As Bitmap = field("img" & n), g As Graphics = field("g" & n)
            Dim draw = Function(xx As Integer, st As String)
                           g.Clear(Color.White)
                           CallByName(f, "gyou2" & n, CallType.Method, xx, 10, st, 20)
                           Return Pixels(img)
                       End Function
            ' Row 11 from x = 28 to 42 must be fully dark, which is the bar over √2 drawn at x =
            ' 0.
            Assert.Equal(15, Sumi(draw(0, "#√2/100#"), img.Width, New Rectangle(28, 11, 15, 1)))
            ' Text drawn at x = 100 must leave no dark pixel left of it in the top 60 rows.
            Assert.Equal(0, Sumi(draw(100, "¢AB¢"), img.Width, New Rectangle(0, 0, 100, 60)))
        Next
    End Sub

    <Theory>
    <InlineData("Form15")>
    <InlineData("Form35")>
    Sub ThinGivesTheRegularWeightAndBoldTheBold(name As String)
        Dim f = Hiraku(name)
        Osu(f, 1)
        Dim ink = Function(button As String)
                      CType(f.Controls(button), RadioButton).Checked = True
                      Dim page As Bitmap = CObj(f).peji(CObj(f).monkotas, "解答")
                      Return Sumi(Pixels(page), page.Width, New Rectangle(Point.Empty, page.Size))
                  End Function
        Dim thin = ink("RadioButton2"), bold = ink("RadioButton1")
        ' Bold must give more than 1.2 times the dark pixels of the regular weight.
        Assert.True(bold > thin * 1.2, bold & " " & thin)
    End Sub

    <Theory>
    <InlineData("Form15")>
    <InlineData("Form35")>
    Sub ClosingTheSelectionFormClosesBothSheets(name As String)
        Dim f = Hiraku(name)
        Osu(f, 1)
        Dim sheets = {Sheet("問題"), Sheet("解答")}
        f.Close()
        Assert.All(sheets, Sub(s) Assert.True(s.IsDisposed))
    End Sub

End Class
