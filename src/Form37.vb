''' <summary>
''' Form37 is Form35's answer sheet: its own copy of the page, and 印刷 prints it.
''' </summary>
Public Class Form37

    Private Sub Form37_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = Form35.peji(Form35.monkotas, "解答")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Insatu(e, PictureBox1.Image)
    End Sub

End Class
