''' <summary>
''' The selection forms: the start, the row buttons, and saving and loading the 30 codes.
''' </summary>
Public Class SentakuTests
    Inherits Gamen

    <Theory>
    <InlineData("", "Form35", "C")>
    <InlineData("Form15", "Form15", "A")>
    Sub StartOpensTheFormWithTheDesignersCodes(arg As String, name As String, family As String)
        ' Program.Main blocks inside Application.Run. The timer fires once in that loop, reads the
        ' first open form and closes it, and that lets Main return.
        Dim seen As Form = Nothing, codes As String() = Nothing
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   seen = Application.OpenForms(0)
                                   codes = Waku30(seen)
                                   seen.Close()
                               End Sub
            t.Start()
            Program.Main(If(arg = "", New String() {}, {arg}))
        End Using
        Assert.Equal(name, seen.Name)
        ' Slot i is expected to hold family & (i \ 5 + 1), so the codes come in rows of five. For
        ' example, i = 12 gives C3 for Form35.
        Assert.Equal(Enumerable.Range(0, 30).Select(Function(i) family & (i \ 5 + 1)), codes)
    End Sub

    <Theory>
    <InlineData("Form15", "A7")>
    <InlineData("Form35", "B4")>
    Sub RowButtonsCopyTheirSelectorIntoTheirRow(name As String, code As String)
        Dim f = Hiraku(name)
        Dim designer = Waku30(f)
        For row = 1 To 6
            ' ComboBox31 to ComboBox36 each select the code for one row, and Button(row + 1)
            ' copies that code into the row.
            Waku(f, 30 + row).Text = code
            Osu(f, row + 1)
            Dim r = row
            ' After row r, the first 5·r slots hold the code and the rest keep the designer's
            ' codes. For example, r = 2 covers indexes 0 to 9.
            Assert.Equal(designer.Select(Function(c, i) If(i \ 5 < r, code, c)), Waku30(f))
        Next
    End Sub

    <Theory>
    <InlineData("Form15", "dataNE11")>
    <InlineData("Form35", "dataNE33")>
    Sub SaveLoadAndListTheSelections(name As String, folder As String)
        Dim f = Hiraku(name)
        For n = 1 To 30
            ' The 30 slots cycle through the first seven list items.
            Waku(f, n).Text = Waku(f, n).Items((n - 1) Mod 7)
        Next
        Dim codes = Waku30(f)
        Waku(f, 37).Text = "t1"
        Assert.Single(Osu(f, 8))
        ' Saving shows one message and writes each code followed by a comma, in slot order.
        Assert.Equal(String.Concat(codes.Select(Function(c) c & ",")), File.ReadAllText(Path.Combine(folder, "t1")))

        For n = 1 To 30
            Waku(f, n).Text = ""
        Next
        Waku(f, 38).Text = "t1"
        Assert.Empty(Osu(f, 9))
        Assert.Equal(codes, Waku30(f))

        Waku(f, 37).Text = "t2"
        Osu(f, 8)
        ' OnMouseMove is protected, so reflection calls it. The move over ComboBox38 must show no
        ' message, and after it both name boxes list t1 and t2.
        Dim move = GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.Empty(Messages(Sub() move.Invoke(Waku(f, 38), {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)})))
        For Each box In {Waku(f, 37), Waku(f, 38)}
            Assert.Equal({"t1", "t2"}, box.Items.Cast(Of String).OrderBy(Function(s) s))
        Next
    End Sub

    <Theory>
    <InlineData("Form15", "dataNE11")>
    <InlineData("Form35", "dataNE33")>
    Sub EmptyFileNamesGiveTheMessageAndChangeNothing(name As String, folder As String)
        Dim f = Hiraku(name)
        Dim codes = Waku30(f)
        ' Saving with no name may show more than one message, but the last one must be this.
        Assert.Equal("ファイル名がありません。", Osu(f, 8).Last())
        Assert.Equal({"ファイル名が選択されていません。"}, Osu(f, 9))
        ' Neither button may write a file or change a slot.
        Assert.Empty(Directory.GetFiles(folder))
        Assert.Equal(codes, Waku30(f))
    End Sub

End Class
