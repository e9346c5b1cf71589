Imports System.Reflection

' The tests share one UI thread and one screen, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one long-lived UI thread, where the program's default forms (My.Forms) live,
''' and answers the modal dialogs that the program shows.
''' </summary>
Public Module Ui
    Private Invoker As Control

    Friend ReadOnly Property Forms As Lumia_Splash.My.MyProject.MyForms
        Get
            Return Lumia_Splash.My.MyProject.Forms
        End Get
    End Property

    Public Sub Run(ByVal Action As Action)
        If Invoker Is Nothing Then
            Dim Ready As New Threading.ManualResetEvent(False)
            Dim Thread As New Threading.Thread(Sub()
                                                   Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                                                   Invoker = New Control()
                                                   Invoker.CreateControl()
                                                   Ready.Set()
                                                   Application.Run()
                                               End Sub)
            Thread.IsBackground = True
            Thread.Start()
            Ready.WaitOne()
        End If
        Dim Result As IAsyncResult = Invoker.BeginInvoke(Sub()
                                                             Fresh()
                                                             Action()
                                                         End Sub)
        Assert.True(Result.AsyncWaitHandle.WaitOne(60000), "timed out")
        Invoker.EndInvoke(Result)
    End Sub

    ''' <summary>
    ''' Each test starts as the program does, with a new New Project dialog shown. The old dialog
    ''' goes before Form1, since its timer ends the program once Form1 hides; then the dialogs,
    ''' which keep what was typed into them while hidden, and any form that a failed test left open.
    ''' </summary>
    Private Sub Fresh()
        Forms.New_Project = Nothing
        Forms.Form1 = Nothing
        Forms.Share = Nothing
        Forms.Print = Nothing
        Forms.Rotate = Nothing
        For Each Left As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Left.Dispose()
        Next
        Forms.New_Project.Show()
    End Sub

    ''' <summary>The next modal form that opens is handed to Answer.</summary>
    Public Sub Answer(ByVal Answer As Action(Of Form))
        Dim Timer As New Timer With {.Interval = 50}
        AddHandler Timer.Tick, Sub()
                                   For Each Dialog As Form In Application.OpenForms
                                       If Dialog.Modal And Dialog.Visible Then
                                           Timer.Dispose()
                                           Answer(Dialog)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Timer.Start()
    End Sub

    ''' <summary>Calls a protected On... method, as the control does when a person uses it.</summary>
    Public Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

    ''' <summary>Creates a blank project through the New Project dialog, as Create Project does.</summary>
    Public Sub NewCanvas(ByVal Name As String, ByVal Width As String, ByVal Height As String)
        Forms.New_Project.TextBox1.Text = Name
        Forms.New_Project.TextBox2.Text = Width
        Forms.New_Project.TextBox3.Text = Height
        Raise(Forms.New_Project.Timer1, "OnTick", EventArgs.Empty)
        Forms.New_Project.Button4.PerformClick()
    End Sub

    ''' <summary>
    ''' Types a path into a file dialog and presses its Open or Save button. Mono's dialog draws
    ''' thumbnails of the pictures in its folder on another thread and hangs if it closes before
    ''' they are done, so it is given half a second first.
    ''' </summary>
    Public Sub ChooseFile(ByVal Dialog As Form, ByVal Path As String)
        Dim Drawn As Date = Now.AddMilliseconds(500)
        Wait(Function() Now > Drawn)
        Dialog.Controls.OfType(Of ComboBox)().Last(Function(Box) Box.GetType() Is GetType(ComboBox)).Text = Path
        Dialog.AcceptButton.PerformClick()
    End Sub

    ''' <summary>Lets the program's timers tick until Condition holds, for Seconds at most.</summary>
    Public Sub Wait(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 10)
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Do Until Condition() Or Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Press(ByVal Bar As ToolBar, ByVal ToolTipText As String)
        For Each Button As ToolBarButton In Bar.Buttons
            If Button.ToolTipText = ToolTipText Then
                Raise(Bar, "OnButtonClick", New ToolBarButtonClickEventArgs(Button))
                Return
            End If
        Next
        Throw New ArgumentException("no tool bar button " & ToolTipText)
    End Sub

    ''' <summary>Drags the mouse across the canvas from (X1, Y1) to (X2, Y2).</summary>
    Public Sub Drag(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Dim Canvas As PictureBox = Forms.Form1.PictureBox1
        Raise(Canvas, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, X1, Y1, 0))
        Raise(Canvas, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, X2, Y2, 0))
        Raise(Canvas, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, X2, Y2, 0))
    End Sub

    ''' <summary>
    ''' A PNG, or a GIF, picture file with a red pixel at (3, 3), in a folder of its own, so that
    ''' the file dialog, which opens in the folder last used, has few thumbnails to draw.
    ''' </summary>
    Public Function Picture(Optional ByVal Gif As Boolean = False) As String
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim Path As String = IO.Path.Combine(Folder, If(Gif, "picture.gif", "picture.png"))
        Using Image As New Bitmap(20, 10)
            Image.SetPixel(3, 3, Color.Red)
            Image.Save(Path, If(Gif, Imaging.ImageFormat.Gif, Imaging.ImageFormat.Png))
        End Using
        Return Path
    End Function
End Module
