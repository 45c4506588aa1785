''' <summary>
''' The start: with no argument Form35 (all 21 types), with the argument Form15 Form15 (A1–A7).
''' </summary>
Module Program
    Sub Main(args As String())
        If args.Length > 0 AndAlso args(0) = "Form15" Then Application.Run(Form15) Else Application.Run(Form35)
    End Sub
End Module
