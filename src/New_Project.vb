''' <summary>
''' Collects a project name and a pixel width and height, creates a blank bitmap of that size on
''' Form1, and then hands control to Form1. The highlight colours of BlankProjCheck and
''' OpenProjCheck record whether a new project or an opened one is chosen. Button4 acts only while
''' BlankProjCheck is Gainsboro. Button4 and the Enter key both call NewProj before
''' Form1.NewProjectSub, so LastImage and the picture size are set first, and then they set
''' FirstTick. Timer1 enables Button4 only while all three boxes hold text, and once FirstTick is
''' set it ends the program when Form1 is hidden.
''' </summary>
Public Class New_Project
    Public NewProjNameTXT As String
    Public Sub NewProj()
        Try
            ' The strings convert to Integer implicitly, so text such as "abc" throws here. Any
            ' exception, including a zero size that Bitmap rejects, falls through to the 786 by
            ' 552 default.
            Dim NewDim As New Size(TextBox2.Text, TextBox3.Text)
            Form1.LastImage = New Bitmap(NewDim.Width, NewDim.Height)
            Form1.PictureBox1.Size = NewDim

            Form1.Text = "Lumia Splash - " & TextBox1.Text
        Catch ex As Exception
            MessageBox.LabelText.Text = "You can only enter numeric characters, Lumia Splash will load default size."
            MessageBox.Label4.Show()
            MessageBox.ErrorCode.Text = "004"
            Form1.LastImage = New Bitmap(786, 552)
            Form1.PictureBox1.Size = Form1.LastImage.Size

            Form1.Text = "Lumia Splash - " & TextBox1.Text

            MessageBox.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Stays False until a project is created, so Timer1 cannot end the program before Form1 has
    ''' first been shown.
    ''' </summary>
    Dim FirstTick As Boolean = False
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If BlankProjCheck.BackColor = Color.Gainsboro Then
            If TextBox1.Text.Contains(".bmp") Then
                NewProj()
                NewProjNameTXT = TextBox1.Text
                Form1.Show()
                Form1.NewProjectSub()
                FirstTick = True
                Me.Hide()


            ElseIf Not TextBox1.Text.Contains(".bmp") Then
                ' The test is Contains, not EndsWith, so a name such as "a.bmp.txt" is left as it
                ' is; otherwise ".bmp" is appended, so "logo" becomes "logo.bmp".
                TextBox1.Text = TextBox1.Text & ".bmp"
                NewProj()
                NewProjNameTXT = TextBox1.Text
                Form1.Show()
                Form1.NewProjectSub()
                FirstTick = True
                Me.Hide()
            End If
            Form1.openDlg.FileName = ""
        End If
    End Sub
 
   
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If TextBox1.Text = "" Then
            Button4.Enabled = False
        ElseIf TextBox2.Text = "" Then
            Button4.Enabled = False
        ElseIf TextBox3.Text = "" Then
            Button4.Enabled = False
        Else
            Button4.Enabled = True
        End If
        If Form1.Visible = False Then
            ' End stops the whole application at once, so hiding Form1 after a project exists
            ' closes everything.
            If FirstTick = True Then
                End
            End If

        End If
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Does the same as Button4 but skips the BlankProjCheck test; Enter does nothing until all
        ' three boxes have text.
        If e.KeyData = Keys.Enter Then
            If TextBox1.Text = "" Then
                Exit Sub
            ElseIf TextBox2.Text = "" Then
                Exit Sub
            ElseIf TextBox3.Text = "" Then
                Exit Sub
            End If
            If TextBox1.Text.Contains(".bmp") Then
                NewProj()
                NewProjNameTXT = TextBox1.Text
                Form1.Show()
                Form1.NewProjectSub()
                FirstTick = True
                Me.Hide()

            ElseIf Not TextBox1.Text.Contains(".bmp") Then
                TextBox1.Text = TextBox1.Text & ".bmp"
                NewProj()
                NewProjNameTXT = TextBox1.Text
                Form1.Show()
                Form1.NewProjectSub()
                FirstTick = True
                Me.Hide()

            End If
            Form1.openDlg.FileName = ""
        End If
    End Sub

    Private Sub TextBox1_Leave(sender As Object, e As System.EventArgs) Handles TextBox1.Leave
        If TextBox1.Text.Contains(".bmp") Then
            NewProjNameTXT = TextBox1.Text
        ElseIf Not TextBox1.Text.Contains(".bmp") Then
            ' An empty box becomes ".bmp" here.
            TextBox1.Text = TextBox1.Text & ".bmp"
            NewProjNameTXT = TextBox1.Text
        End If
    End Sub

    Private Sub New_Project_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Visible = True Then
            ' While Form1 is showing, closing this form only hides it so it can be shown again;
            ' otherwise the close goes ahead.
            e.Cancel = True
            Me.Hide()
        Else
            e.Cancel = False
        End If

    End Sub

    Private Sub BlankProjCheck_Click(sender As System.Object, e As System.EventArgs) Handles BlankProjCheck.Click
        BlankProjCheck.BackColor = Color.Gainsboro
        OpenProjCheck.BackColor = Color.White
        TextBox1.Enabled = True
        TextBox2.Enabled = True
        TextBox3.Enabled = True
    End Sub

    Private Sub OpenProjCheck_Click(sender As System.Object, e As System.EventArgs) Handles OpenProjCheck.Click
        BlankProjCheck.BackColor = Color.White
        OpenProjCheck.BackColor = Color.Gainsboro
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        ' Disables the size fields and passes the open request to Form1 instead of creating a
        ' bitmap.
        Form1.OpenProjAvailable = True
        Form1.Show()
        Me.Hide()

    End Sub

    Private Sub New_Project_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        BlankProjCheck.BackColor = Color.Gainsboro
        OpenProjCheck.BackColor = Color.White
    End Sub
End Class
