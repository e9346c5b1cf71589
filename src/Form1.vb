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

    Public Sub UpdateImage()
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        ' g is rebound to LastImage so that later drawing through g lands on the bitmap now shown.
        g = Graphics.FromImage(LastImage)

        PictureBox1.Image = LastImage
        ' Sizing the box to the bitmap keeps one image pixel per screen pixel, so mouse
        ' coordinates map directly onto LastImage.
        PictureBox1.Size = PictureBox1.Image.Size
    End Sub

    Public Sub ReloadPen(ByVal PenWd As Single, ByVal CurColor As Color)
        ' Builds a new Pen on each call; PenWd is the stroke width in pixels.
        PenPoint = New Pen(CurColor, PenWd)
    End Sub

    ''' <summary>
    ''' Stack-based four-way flood fill over LastImage. It uses an explicit stack rather than
    ''' recursion, so a large area cannot overflow the call stack. It returns False when the point
    ''' fails the bounds test and nothing is painted; otherwise it returns True.
    ''' </summary>
    Public Function FillRegion(ByVal X As Integer, ByVal Y As Integer, ByVal FillCol As Color) As Boolean
        If X < 0 Or X > LastImage.Width Or Y < 0 Or Y > LastImage.Height Then Return False

        ' The fill runs on the UI thread and blocks until the stack empties, so pending messages
        ' are pumped once before it starts.
        Application.DoEvents()

        Dim ClickPoint As Point
        Dim ComparePoint As Point
        Dim ColourArea As Color
        Dim drawingStack As New Stack()

        ClickPoint = New Point(X, Y)
        drawingStack.Push(ClickPoint)
        ' The target colour must be read before the first SetPixel. Every neighbour test compares
        ' against this original colour, not the fill colour.
        ColourArea = LastImage.GetPixel(X, Y)

        ' Do...Loop While runs the body at least once, which suits the single seed point already
        ' pushed.
        Do
            ' The non-generic Stack stores boxed values, so each Point is unboxed with CType.
            ComparePoint = CType(drawingStack.Pop, Point)
            LastImage.SetPixel(ComparePoint.X, ComparePoint.Y, FillCol)

            ' A neighbour is pushed only when its test passes against ColourArea. A pixel can be
            ' pushed more than once before it is painted.
            If UpPixelHaseSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X, ComparePoint.Y - 1))
            End If
            If DownPixelHaseSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X, ComparePoint.Y + 1))
            End If
            If RightPixelHaseSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X + 1, ComparePoint.Y))
            End If
            If LeftPixelHaseSameColor(ComparePoint.X, ComparePoint.Y, ColourArea) Then
                drawingStack.Push(New Point(ComparePoint.X - 1, ComparePoint.Y))
            End If
        Loop While drawingStack.Count > 0
        Return True
    End Function
End Class
