''' <summary>
''' Drives Form1's two tool bars and checks the files, dialogs, printing, mail and canvas changes
''' that each button causes. Press finds a button by its tooltip and raises the bar's OnButtonClick.
''' Each file, print, share, rotate, help or about dialog is modal, so a handler is queued with
''' Answer before the press. Receive acts as a minimal SMTP server on a background task, so the
''' email test can read what was sent.
''' </summary>
Public Class ToolBarTests
    <Fact>
    Public Sub NewProjectShowsTheDialogAgain()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                ' Press needs the exact tooltip text and throws if no button has it.
                Press(Forms.Form1.ToolBar1, "New Project")
                Assert.True(Forms.New_Project.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenProjectPutsTheImageOnTheCanvas()
        Dim Path As String = Picture()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                Answer(Sub(Dialog) ChooseFile(Dialog, Path))
                Press(Forms.Form1.ToolBar1, "Open Project")
                Assert.Equal("Lumia Splash - " & Path, Forms.Form1.Text)
                ' Picture writes a 20 by 10 image, so the canvas takes the opened file's size
                ' rather than the 10 by 10 it was created with.
                Assert.Equal(New Size(20, 10), Forms.Form1.PictureBox1.Size)
                Assert.Equal(Color.Red.ToArgb, Forms.Form1.LastImage.GetPixel(3, 3).ToArgb)
                ' This gives the pumped message loop up to a second in which PictureBox1 could
                ' switch to another image. After that, the canvas must still show LastImage
                ' itself.
                Wait(Function() Forms.Form1.PictureBox1.Image IsNot Forms.Form1.LastImage, 1)
                Assert.Same(Forms.Form1.LastImage, Forms.Form1.PictureBox1.Image)
                ' A GIF has indexed colours, which GDI+ cannot draw on directly.
                Dim Gif As String = Picture(True)
                Answer(Sub(Dialog) ChooseFile(Dialog, Gif))
                Press(Forms.Form1.ToolBar1, "Open Project")
                Assert.Equal("Lumia Splash - " & Gif, Forms.Form1.Text)
                ' Drawing on the opened GIF must still work and leave black pixels.
                Drag(5, 5, 15, 5)
                Assert.Equal(Color.Black.ToArgb, Forms.Form1.LastImage.GetPixel(10, 5).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveProjectAsksUntilASaveWorksOrAnImageIsOpenedAndWarnsWithError001OnFailure()
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim Path As String = IO.Path.Combine(Folder, "saved.bmp")
        Dim Opened As String = Picture()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                ' The "missing" folder does not exist, so this first save fails and must report
                ' error 001.
                Answer(Sub(Dialog) ChooseFile(Dialog, IO.Path.Combine(Folder, "missing", "saved.bmp")))
                Press(Forms.Form1.ToolBar1, "Save Project")
                Assert.Contains("Error Code: 001", Forms.Form1.WarningBox1.Text)
                Dim Tab As TabPage = Nothing
                Answer(Sub(Dialog)
                           Tab = Forms.Help.TabControl1.SelectedTab
                           Dialog.Close()
                       End Sub)
                ' The warning box has exactly one button, and it must open Help on TabItem1. The
                ' handler records the tab and closes the dialog.
                Forms.Form1.WarningBox1.Controls.OfType(Of Button)().Single().PerformClick()
                Assert.Same(Forms.Help.TabItem1, Tab)
                Answer(Sub(Dialog) ChooseFile(Dialog, Path))
                Press(Forms.Form1.ToolBar1, "Save Project")
                Assert.True(IO.File.Exists(Path))
                Assert.Contains("successfully saved", Forms.Form1.WarningBox1.Text)
                ' After a successful save, the dialog's NewProjNameTXT holds the full path that
                ' was saved.
                Assert.Equal(Path, Forms.New_Project.NewProjNameTXT)
                Dim Saved As Byte() = IO.File.ReadAllBytes(Path)
                Answer(Sub(Dialog) ChooseFile(Dialog, Opened))
                Press(Forms.Form1.ToolBar1, "Open Project")
                ' After another image is opened, saving asks again. The new .png name must become
                ' the title, and the earlier file's bytes must stay unchanged.
                Answer(Sub(Dialog) ChooseFile(Dialog, Path & ".png"))
                Press(Forms.Form1.ToolBar1, "Save Project")
                Assert.Equal("Lumia Splash - " & Path & ".png", Forms.Form1.Text)
                Assert.Equal(Saved, IO.File.ReadAllBytes(Path))
                IO.Directory.Delete(Folder, True)
                ' No handler is queued here, so a file dialog would block until Run times out. The
                ' save must go ahead without asking, and it must fail with error 001 now that the
                ' folder has been deleted.
                Press(Forms.Form1.ToolBar1, "Save Project")
                Assert.Contains("Error Code: 001", Forms.Form1.WarningBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintProjectPreviewsAndPrintsTheCanvas()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                Forms.Form1.LastImage.SetPixel(0, 0, Color.Blue)
                ' PreviewPrintController renders the pages to images instead of sending them to a
                ' printer, so they can be read back below.
                Forms.Form1.PrintDocument1.PrintController = New Printing.PreviewPrintController()
                Dim Preview As Image = Nothing
                Answer(Sub(Dialog)
                           Preview = Forms.Print.PictureBox1.Image
                           Dialog.AcceptButton.PerformClick()
                       End Sub)
                Press(Forms.Form1.ToolBar1, "Print Project")
                ' The print dialog must show the canvas bitmap itself, not a copy.
                Assert.Same(Forms.Form1.LastImage, Preview)
                Dim Page As Printing.PreviewPageInfo() = CType(Forms.Form1.PrintDocument1.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()
                Dim Location As Point = Forms.Print.PictureBox1.Location
                ' The blue pixel set at (0, 0) must appear on the page at PictureBox1's location,
                ' so the canvas prints where the preview places it.
                Assert.Equal(Color.Blue.ToArgb, CType(Page(0).Image, Bitmap).GetPixel(Location.X, Location.Y).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub EmailProjectSendsTheCanvasAsAnAttachment()
        ' The listener starts before Run so that the client cannot be refused. Receive runs on a
        ' pool thread because Run blocks until the UI thread finishes.
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 2526)
        Listener.Start()
        Dim Mail As Threading.Tasks.Task(Of String) = Threading.Tasks.Task.Run(Function() Receive(Listener))
        Run(Sub()
                NewCanvas("mail", "10", "10")
                Answer(Sub(Dialog)
                           Forms.Share.TextBox1.Text = "friend@example.com"
                           Dialog.AcceptButton.PerformClick()
                       End Sub)
                Press(Forms.Form1.ToolBar1, "Email Project")
                Assert.Contains("successfully sent", Forms.Form1.WarningBox1.Text)
            End Sub)
        ' Result waits for Receive, which returns after QUIT or when the client closes the
        ' connection.
        Assert.Contains("RCPT TO:<friend@example.com>", Mail.Result)
        Assert.Contains("mail.bmp", Mail.Result)
    End Sub

    <Fact>
    Public Sub EmailProjectWithoutAnAddressWarnsInsteadOfThrowing()
        Run(Sub()
                NewCanvas("mail", "10", "10")
                ' Accepting the share dialog with no address typed must produce a warning, not an
                ' exception.
                Answer(Sub(Dialog) Dialog.AcceptButton.PerformClick())
                Press(Forms.Form1.ToolBar1, "Email Project")
                Assert.Contains("failed to send", Forms.Form1.WarningBox1.Text)
            End Sub)
    End Sub

    ''' <summary>Answers one SMTP client on Listener and returns what it sent.</summary>
    Private Function Receive(ByVal Listener As Net.Sockets.TcpListener) As String
        Dim Sent As New Text.StringBuilder()
        ' Only one client is served. The reader and the writer share the client's stream, and
        ' AutoFlush sends each reply at once.
        Using Client As Net.Sockets.TcpClient = Listener.AcceptTcpClient(), Reader As New IO.StreamReader(Client.GetStream()), Writer As New IO.StreamWriter(Client.GetStream())
            Writer.AutoFlush = True
            ' An SMTP client waits for the 220 greeting before it sends any command.
            Writer.Write("220 localhost" & vbCrLf)
            Dim Line As String = Reader.ReadLine()
            Do Until Line Is Nothing OrElse Line.StartsWith("QUIT")
                Sent.AppendLine(Line)
                ' After DATA, the lines of the message are recorded up to the lone "." that ends
                ' it, and that dot is recorded too.
                If Line.StartsWith("DATA") Then
                    Writer.Write("354 go on" & vbCrLf)
                    Do Until Line = "."
                        Line = Reader.ReadLine()
                        Sent.AppendLine(Line)
                    Loop
                End If
                ' The same 250 reply serves every command, including the end of the message data.
                Writer.Write("250 ok" & vbCrLf)
                Line = Reader.ReadLine()
            Loop
            Writer.Write("221 bye" & vbCrLf)
        End Using
        ' Stopping the listener frees the port for later runs.
        Listener.Stop()
        Return Sent.ToString()
    End Function

    <Fact>
    Public Sub HelpInfoShowsAboutWithTheProgramsName()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                Dim Text As String = Nothing
                Answer(Sub(Dialog)
                           Text = Forms.About.Label1.Text
                           Dialog.Close()
                       End Sub)
                Press(Forms.Form1.ToolBar1, "Help / Info")
                Assert.StartsWith("Lumia Splash", Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetImageReloadsTheOpenedFile()
        Dim Path As String = Picture()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                Answer(Sub(Dialog) ChooseFile(Dialog, Path))
                Press(Forms.Form1.ToolBar1, "Open Project")
                ' The blue pixel is drawn only in memory. Resetting must reload the file, so (3,
                ' 3) is red again.
                Forms.Form1.LastImage.SetPixel(3, 3, Color.Blue)
                Press(Forms.Form1.ToolBar2, "Reset Image")
                Assert.Equal(Color.Red.ToArgb, Forms.Form1.LastImage.GetPixel(3, 3).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub RotateImageTurnsTheCanvasClockwise()
        Run(Sub()
                NewCanvas("pic", "30", "20")
                Forms.Form1.LastImage.SetPixel(0, 0, Color.Red)
                ' Pressing Rotate's Button1 is expected to give a clockwise turn.
                Answer(Sub(Dialog) Forms.Rotate.Button1.PerformClick())
                Press(Forms.Form1.ToolBar2, "Rotate Image")
                Assert.Equal(New Size(20, 30), Forms.Form1.PictureBox1.Size)
                ' Turning 30 by 20 clockwise gives 20 by 30, and the top-left pixel (0, 0) moves
                ' to the top-right, at (20 - 1 - 0, 0) = (19, 0).
                Assert.Equal(Color.Red.ToArgb, Forms.Form1.LastImage.GetPixel(19, 0).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub GridIsDrawnOverTheCanvasOnScreenOnlyAndTakenOffAgain()
        Run(Sub()
                NewCanvas("pic", "40", "40")
                Dim Screen As New Bitmap(40, 40)
                Press(Forms.Form1.ToolBar2, "Enable Grid")
                ' DrawToBitmap captures what the control paints, grid included. LastImage must
                ' stay white at the same point, so the grid exists on screen only.
                Forms.Form1.PictureBox1.DrawToBitmap(Screen, New Rectangle(0, 0, 40, 40))
                Assert.NotEqual(Color.White.ToArgb, Screen.GetPixel(20, 5).ToArgb)
                Assert.Equal(Color.White.ToArgb, Forms.Form1.LastImage.GetPixel(20, 5).ToArgb)
                Press(Forms.Form1.ToolBar2, "Disable Grid")
                Forms.Form1.PictureBox1.DrawToBitmap(Screen, New Rectangle(0, 0, 40, 40))
                ' Once the grid is disabled, the painted pixel must be white again.
                Assert.Equal(Color.White.ToArgb, Screen.GetPixel(20, 5).ToArgb)
            End Sub)
    End Sub
End Class
