Public Class Print
    Private Sub Print_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = Form1.PictureBox1.Image
    End Sub

    ''' <summary>
    ''' Form1.PrintDocument1_PrintPage draws the canvas at PictureBox1's location on the page.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Form1.PrintDocument1.Print()
        Me.Close()
    End Sub
End Class
