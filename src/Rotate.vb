''' <summary>
''' Turns Form1's canvas; UpdateImage then shows it and sizes the canvas to it.
''' </summary>
Public Class Rotate
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Form1.LastImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
        Form1.UpdateImage()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Form1.LastImage.RotateFlip(RotateFlipType.Rotate270FlipNone)
        Form1.UpdateImage()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Form1.LastImage.RotateFlip(RotateFlipType.Rotate180FlipNone)
        Form1.UpdateImage()
    End Sub
End Class
