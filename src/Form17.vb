''' <summary>
''' Form17 is Form15's answer sheet: its own copy of the page, and 印刷 prints it.
''' </summary>
Public Class Form17

    Private Sub Form17_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = Form15.peji(Form15.monkotas, "解答")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Insatu(e, PictureBox1.Image)
    End Sub

End Class
