''' <summary>
''' Checks the New Project dialog that the program opens first: creating a blank canvas, the checks
''' on its inputs, opening an image from its tile, and what closing it does. Every test but the
''' first runs inside Run, which starts it with a newly shown dialog. The first test launches the
''' test assembly itself under mono, where Program.Main creates one project and closes Form1.
''' </summary>
Public Class NewProjectTests
    <Fact>
    Public Sub ProgramStartsWithNewProjectAndEndsWhenForm1ClosesAfterACreate()
        ' CodeBase is a URI, so LocalPath turns it into a file path; the quotes keep a path with
        ' spaces as one argument.
        Dim Start As New ProcessStartInfo("mono", """" & New Uri(GetType(Ui).Assembly.CodeBase).LocalPath & """")
        Start.UseShellExecute = False
        Start.RedirectStandardOutput = True
        Dim Child As Process = Process.Start(Start)
        ' The child is killed after 60 s so that a hung process does not outlive the test. A
        ' timeout then fails on Ended.
        Dim Ended As Boolean = Child.WaitForExit(60000)
        If Not Ended Then Child.Kill()
        Assert.True(Ended)
        ' Program prints this line only if the dialog was visible at its first timer tick.
        ' ReadToEnd runs after the exit, so the output is complete.
        Assert.Equal("New Project shown", Child.StandardOutput.ReadToEnd().Trim())
    End Sub

    <Fact>
    Public Sub CreateProjectOpensAWhiteCanvasOfThatSize()
        Run(Sub()
                NewCanvas("pic", "40", "30")
                Assert.True(Forms.Form1.Visible)
                Assert.False(Forms.New_Project.Visible)
                Assert.Equal("Lumia Splash - pic.bmp", Forms.Form1.Text)
                Assert.Equal(New Size(40, 30), Forms.Form1.PictureBox1.Size)
                Assert.Equal(Color.White.ToArgb, Forms.Form1.LastImage.GetPixel(39, 29).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub NonNumericSizeShowsError004AndTheDefaultCanvas()
        Run(Sub()
                Dim Code As String = Nothing
                ' The error box is modal and opens during the create click, so its handler is
                ' queued before NewCanvas. Concatenating the code with Label4's visibility gives
                ' "004True" when both are as expected.
                Answer(Sub(Dialog)
                           Code = Forms.MessageBox.ErrorCode.Text & Forms.MessageBox.Label4.Visible
                           Dialog.AcceptButton.PerformClick()
                       End Sub)
                NewCanvas("old.bmp", "abc", "30")
                Assert.Equal("004True", Code)
                Assert.Equal("Lumia Splash - old.bmp", Forms.Form1.Text)
                Assert.Equal(New Size(786, 552), Forms.Form1.LastImage.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub EnterInTheNameBoxCreatesTheProject()
        Run(Sub()
                Forms.New_Project.TextBox1.Text = "keys"
                ' Only the name is set. The width and height that a fresh dialog starts with must
                ' be enough for Enter to create a canvas.
                Raise(Forms.New_Project.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(Forms.Form1.Visible)
                Assert.Equal("Lumia Splash - keys.bmp", Forms.Form1.Text)
                Assert.Equal(Color.White.ToArgb, Forms.Form1.LastImage.GetPixel(0, 0).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub CreateProjectIsEnabledOnlyWithNameWidthAndHeight()
        Run(Sub()
                Dim Dialog As Lumia_Splash.New_Project = Forms.New_Project
                ' Button4's state only changes on Timer1 ticks, so a tick is raised after each
                ' edit and before each check.
                Raise(Dialog.Timer1, "OnTick", EventArgs.Empty)
                Assert.False(Dialog.Button4.Enabled)
                Dialog.TextBox1.Text = "a"
                Dialog.TextBox3.Text = ""
                Raise(Dialog.Timer1, "OnTick", EventArgs.Empty)
                Assert.False(Dialog.Button4.Enabled)
                Dialog.TextBox3.Text = "5"
                Raise(Dialog.Timer1, "OnTick", EventArgs.Empty)
                Assert.True(Dialog.Button4.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenProjectTileAsksForAnImageAndShowsIt()
        Dim Path As String = Picture()
        Run(Sub()
                Answer(Sub(Dialog) ChooseFile(Dialog, Path))
                Forms.New_Project.OpenProjCheck.PerformClick()
                ' Wait pumps events for up to 10 s until the title ends with the chosen path.
                Wait(Function() Forms.Form1.Text.EndsWith(Path))
                Assert.Equal("Lumia Splash - " & Path, Forms.Form1.Text)
                Assert.Equal(Color.Red.ToArgb, Forms.Form1.LastImage.GetPixel(3, 3).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheDialogWhileForm1IsShownOnlyHidesIt()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                Forms.New_Project.Show()
                ' Closing must only hide the dialog, so that My.Forms keeps the same undisposed
                ' instance while Form1 is open.
                Forms.New_Project.Close()
                Assert.False(Forms.New_Project.Visible)
                Assert.False(Forms.New_Project.IsDisposed)
            End Sub)
    End Sub
End Class
