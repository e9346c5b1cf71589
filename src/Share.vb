''' <summary>
''' Emails the canvas as an attachment. The mail server, its port and the sender come from the
''' system.net/mailSettings section of App.config.
''' </summary>
Public Class Share
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            Dim FileName As String = IO.Path.GetFileName(New_Project.NewProjNameTXT)
            Dim FilePath As String = IO.Path.Combine(IO.Path.GetTempPath(), FileName)
            ' The canvas is saved to a temp file first, because the attachment is read from a
            ' path.
            Form1.LastImage.Save(FilePath)
            ' Leaving this Using disposes the attachment too, which releases the temp file.
            Using Mail As New Net.Mail.MailMessage()
                ' An address that cannot be parsed throws here, so nothing is sent and ex.Message
                ' reaches the warning.
                Mail.To.Add(TextBox1.Text)
                Mail.Subject = "Lumia Splash - " & FileName
                Mail.Body = "The project " & FileName & " is attached."
                Mail.Attachments.Add(New Net.Mail.Attachment(FilePath))
                Using Client As New Net.Mail.SmtpClient()
                    Client.Send(Mail)
                End Using
            End Using
            Form1.WarningBox1.Image = My.Resources.information__16x16_
            Form1.WarningBox1.Text = "<b>Information</b> project was successfully sent to " & TextBox1.Text
        Catch ex As Exception
            Form1.WarningBox1.Image = My.Resources.warning
            Form1.WarningBox1.Text = "<b>Warning</b> project failed to send: " & ex.Message
        End Try
        ' Both outcomes hide the options button, so this warning never leads to Help.
        Form1.WarningBox1.OptionsButtonVisible = False
        Form1.WarningBox1.Show()
        Me.Close()
    End Sub
End Class
