''' <summary>
''' On load, shows the application's title above its version in Label1.
''' </summary>
Public Class About
    Private Sub About_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
