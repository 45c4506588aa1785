''' <summary>
''' Form36 is Form35's problem sheet: its own copy of the page, and 印刷 prints it.
''' </summary>
Public Class Form36

    Private Sub Form36_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = Form35.peji(Form35.mondai, "次の二次方程式を解きなさい。")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Insatu(e, PictureBox1.Image)
    End Sub

End Class
