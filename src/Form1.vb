' Form1 is the main window of a paint program: mouse events on PictureBox1 draw into the bitmap
' LastImage, as paintbrush strokes or as flood fills. The tool buttons decide which tool panel is
' visible, and the mouse handlers read that visibility to choose a tool. Drawing goes through the
' shared Graphics g and pen PenPoint. Whenever LastImage is replaced or cleared, UpdateImage must
' run so that g targets the current bitmap. ReloadPen must run after any width or colour change.
' After each change to the bitmap the control is invalidated, so Paint can draw the optional grid
' on top.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents OpenImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Public WithEvents ExtCursorsLink1 As ExtCursors.ExtCursorsLink
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents ColourTimerTool As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonSpeed4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSpeed2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSpeed3 As System.Windows.Forms.RadioButton
    Friend WithEvents ColourTimer As System.Windows.Forms.Timer
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton15 As System.Windows.Forms.ToolBarButton

    Dim g As Graphics ' Draws on LastImage once UpdateImage has run
    Dim PenPoint As Pen ' The pen the paintbrush draws with
    Dim LastPoint As Point ' Where the last paintbrush stroke ended
    Public OpenProjAvailable As Boolean ' Set by New_Project's Open Project tile: OpenProjectSub runs once

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        openDlg = New OpenFileDialog()
        openDlg.Filter = "Image files|*.bmp;*.png;*.jpg;*.jpeg;*.gif|All files|*.*"
        dlg1 = New ColorDialog() : dlg2 = New ColorDialog() : dlg3 = New ColorDialog() : dlg4 = New ColorDialog() : dlg5 = New ColorDialog()
        dlg6 = New ColorDialog() : dlg7 = New ColorDialog() : dlg8 = New ColorDialog() : dlg9 = New ColorDialog() : dlg10 = New ColorDialog()
        firstgo = True
        CurrentColor = Color.Black
        CurrentColor2 = Color.White
        ReloadPen(PenWidth, CurrentColor)
        ' Until the first UpdateImage, g draws on the control's own surface rather than on a
        ' bitmap. UpdateImage disposes this object and replaces it, so it must exist before
        ' UpdateImage is first called.
        g = PictureBox1.CreateGraphics()
    End Sub

    Sub ClearScreen()
        ' The bitmap is cleared in place. UpdateImage then rebinds g and shows the result.
        Using White As Graphics = Graphics.FromImage(LastImage)
            White.Clear(Color.White)
        End Using
        UpdateImage()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button being unchecked and the one being checked, so the
    ''' pen can be rebuilt twice per switch. The width always settles on the checked button: 2, 6 or
    ''' 12 pixels.
    ''' </summary>
    Private Sub P1RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1RadioButton.CheckedChanged, P2RadioButton.CheckedChanged, P3RadioButton.CheckedChanged
        If P1RadioButton.Checked Then PenWidth = 2
        If P2RadioButton.Checked Then PenWidth = 6
        If P3RadioButton.Checked Then PenWidth = 12
        ReloadPen(PenWidth, CurrentColor)
    End Sub

    ''' <summary>
    ''' Each tool button shows its own panel, hides the others and is highlighted, as Button17_Click
    ''' does for the colour timer.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button11.Click, Button14.Click
        ' The panels and the buttons are paired by index, so both arrays must stay the same length
        ' and in the same order. Button17 is in the list but is not handled here, so any handled
        ' click also hides ColourTimerTool and resets Button17 to WhiteSmoke.
        Dim Tools() As Panel = {PaintbrushTool, ShapeTool, EraserTool, TextTool, FillTool, ImageEffectsTool, InsertImageTool, ColourTimerTool}
        Dim Buttons() As Button = {Button4, Button5, Button6, Button7, Button8, Button11, Button14, Button17}
        For i As Integer = 0 To Tools.Length - 1
            Tools(i).Visible = Buttons(i) Is sender
            Buttons(i).BackColor = If(Buttons(i) Is sender, Color.Gainsboro, Color.WhiteSmoke)
        Next
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Records where a stroke starts, so that the first MouseMove segment joins up with the
        ' press point.
        LastPoint = e.Location
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If e.Button = MouseButtons.Left And PaintbrushTool.Visible Then
            ' Each move draws one segment from the previous point to the current one. Updating
            ' LastPoint chains these segments into a continuous stroke.
            g.DrawLine(PenPoint, LastPoint, e.Location)
            LastPoint = e.Location
            ' Drawing into the bitmap does not tell the control that its image changed. Invalidate
            ' forces a repaint, which also redraws the grid over the new stroke.
            PictureBox1.Invalidate()
        End If
    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        If FillTool.Visible Then
            ' The Boolean result is ignored. A click outside the bitmap simply paints nothing.
            FillRegion(e.X, e.Y, CurrentColor)
            PictureBox1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' With the grid enabled, lines every 20 pixels are drawn over the canvas on screen only.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If GridEn Then
            ' The loops start at 20, so no line is drawn on the left or top edge. For a width of
            ' 100, vertical lines fall at 20, 40, 60, 80 and 100.
            For X As Integer = 20 To PictureBox1.Width Step 20
                e.Graphics.DrawLine(Pens.Gray, X, 0, X, PictureBox1.Height)
            Next
            For Y As Integer = 20 To PictureBox1.Height Step 20
                e.Graphics.DrawLine(Pens.Gray, 0, Y, PictureBox1.Width, Y)
            Next
        End If
    End Sub

    Public Sub UpdateImage()
        ' The old Graphics is released before a new one is made for the current LastImage. Without
        ' this step, strokes would keep going to the previous bitmap.
        g.Dispose()
        g = Graphics.FromImage(LastImage)
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        PictureBox1.Image = LastImage
        ' Keeps the control the same size as the bitmap, so the area that takes mouse input
        ' matches the image.
        PictureBox1.Size = PictureBox1.Image.Size
    End Sub

    Public Sub ReloadPen(ByVal PenWd As Single, ByVal CurColor As Color)
        ' The old pen is disposed before it is replaced, so each width or colour change does not
        ' leave an undisposed pen behind.
        If PenPoint IsNot Nothing Then PenPoint.Dispose()
        PenPoint = New Pen(CurColor, PenWd)
    End Sub

    Public Function FillRegion(ByVal X As Integer, ByVal Y As Integer, ByVal FillCol As Color) As Boolean
        ' Returns False without painting for any point outside the bitmap.
        If X < 0 Or X >= LastImage.Width Or Y < 0 Or Y >= LastImage.Height Then Return False

        ' Lets pending window messages be handled before the loop, which holds the UI thread until
        ' the fill ends.
        Application.DoEvents()

        Dim ClickPoint As Point
        Dim ComparePoint As Point
        Dim ColourArea As Color
        Dim drawingStack As New Stack()

        ClickPoint = New Point(X, Y)
        drawingStack.Push(ClickPoint)
        ' The colour under the click defines the region. Only 4-connected pixels of exactly this
        ' colour get filled.
        ColourArea = LastImage.GetPixel(X, Y)
        ' An area that already has the fill colour is left as it is.
        If ColourArea.ToArgb = FillCol.ToArgb Then Return True

        ' This is a depth-first flood fill that uses an explicit stack instead of recursion. A
        ' pixel may be pushed twice before it is painted, and painting it again does no harm. For
        ' example, on a 3x1 white image clicked at (0,0): (0,0) is painted and pushes (1,0), which
        ' is painted and pushes (2,0). At (2,0) no white neighbour is left, so the stack empties.
        Do
            ComparePoint = CType(drawingStack.Pop, Point)
            LastImage.SetPixel(ComparePoint.X, ComparePoint.Y, FillCol)

            ' Neighbours are pushed in the order up, down, right, left. Because a stack is last-in
            ' first-out, the left neighbour is visited first.
            If UpPixelHasSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X, ComparePoint.Y - 1))
            End If
            If DownPixelHasSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X, ComparePoint.Y + 1))
            End If
            If RightPixelHasSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X + 1, ComparePoint.Y))
            End If
            If LeftPixelHasSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X - 1, ComparePoint.Y))
            End If
        Loop While drawingStack.Count > 0
        ' Returns True once every reachable pixel of the region colour has the fill colour.
        Return True
    End Function

    ' Each neighbour test is True when that neighbour lies inside LastImage and has the colour ColourArea.
    Function UpPixelHasSameColor(ByVal X As Integer, ByVal Y As Integer, ByVal ColourArea As Color) As Boolean
        ' AndAlso stops before GetPixel when the neighbour would be out of range. At Y = 0 there
        ' is no pixel above, so the result is False.
        Return Y > 0 AndAlso LastImage.GetPixel(X, Y - 1) = ColourArea
    End Function

    Function DownPixelHasSameColor(ByVal X As Integer, ByVal Y As Integer, ByVal ColourArea As Color) As Boolean
        ' The last row is Height - 1. For a height of 10, a pixel at Y = 9 has no lower neighbour.
        Return Y < LastImage.Height - 1 AndAlso LastImage.GetPixel(X, Y + 1) = ColourArea
    End Function

    Function RightPixelHasSameColor(ByVal X As Integer, ByVal Y As Integer, ByVal ColourArea As Color) As Boolean
        ' For a width of 10, X = 9 fails the test 9 < 9, so GetPixel(10, Y) is never called.
        Return X < LastImage.Width - 1 AndAlso LastImage.GetPixel(X + 1, Y) = ColourArea
    End Function

    Function LeftPixelHasSameColor(ByVal X As Integer, ByVal Y As Integer, ByVal ColourArea As Color) As Boolean
        ' At X = 0 the result is False without reading the bitmap.
        Return X > 0 AndAlso LastImage.GetPixel(X - 1, Y) = ColourArea
    End Function
End Class
