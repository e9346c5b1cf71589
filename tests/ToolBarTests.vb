Public Class ToolBarTests
    <Fact>
    Public Sub NewProjectShowsTheDialogAgain()
        Run(Sub()
                NewCanvas("pic", "10", "10")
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
                Assert.Equal(New Size(20, 10), Forms.Form1.PictureBox1.Size)
                Assert.Equal(Color.Red.ToArgb, CType(Forms.Form1.PictureBox1.Image, Bitmap).GetPixel(3, 3).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveProjectAsksOnceThenSavesThereAndWarnsWithError001OnFailure()
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim Path As String = IO.Path.Combine(Folder, "saved.bmp")
        Run(Sub()
                NewCanvas("pic", "10", "10")
                Answer(Sub(Dialog) ChooseFile(Dialog, Path))
                Press(Forms.Form1.ToolBar1, "Save Project")
                Assert.True(IO.File.Exists(Path))
                Assert.Contains("successfully saved", Forms.Form1.WarningBox1.Text)
                IO.Directory.Delete(Folder, True)
                Press(Forms.Form1.ToolBar1, "Save Project")
                Assert.Contains("Error Code: 001", Forms.Form1.WarningBox1.Text)
                Dim Tab As TabPage = Nothing
                Answer(Sub(Dialog)
                           Tab = Forms.Help.TabControl1.SelectedTab
                           Dialog.Close()
                       End Sub)
                Forms.Form1.WarningBox1.Controls.OfType(Of Button)().Single().PerformClick()
                Assert.Same(Forms.Help.TabItem1, Tab)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintProjectPreviewsAndPrintsTheCanvas()
        Run(Sub()
                NewCanvas("pic", "10", "10")
                Forms.Form1.LastImage.SetPixel(0, 0, Color.Blue)
                Forms.Form1.PrintDocument1.PrintController = New Printing.PreviewPrintController()
                Dim Preview As Image = Nothing
                Answer(Sub(Dialog)
                           Preview = Forms.Print.PictureBox1.Image
                           Dialog.AcceptButton.PerformClick()
                       End Sub)
                Press(Forms.Form1.ToolBar1, "Print Project")
                Assert.Same(Forms.Form1.LastImage, Preview)
                Dim Page As Printing.PreviewPageInfo() = CType(Forms.Form1.PrintDocument1.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()
                Dim Location As Point = Forms.Print.PictureBox1.Location
                Assert.Equal(Color.Blue.ToArgb, CType(Page(0).Image, Bitmap).GetPixel(Location.X, Location.Y).ToArgb)
            End Sub)
    End Sub
End Class
