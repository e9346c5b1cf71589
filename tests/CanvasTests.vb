''' <summary>
''' Exercises Form1's drawing tools on a blank canvas made by NewCanvas, with each test running
''' inside Run on the shared UI thread. A tool is chosen by clicking its button, a stroke is made
''' with Drag, which raises one mouse down, one move and one mouse up on PictureBox1, and the result
''' is read back from LastImage pixels. A modal colour dialog is answered by a handler queued with
''' Answer before the click that opens it, because that click does not return until the dialog
''' closes.
''' </summary>
Public Class CanvasTests
    <Fact>
    Public Sub EachToolButtonShowsItsOwnPanelOnlyAndIsHighlighted()
        Run(Sub()
                NewCanvas("pic", "40", "40")
                Dim F As Lumia_Splash.Form1 = Forms.Form1
                ' Tools and Buttons are parallel arrays: Tools(i) is the panel that Buttons(i)
                ' must show, so their orders have to match.
                Dim Tools() As Panel = {F.PaintbrushTool, F.ShapeTool, F.EraserTool, F.TextTool, F.FillTool, F.ImageEffectsTool, F.InsertImageTool, F.ColourTimerTool}
                Dim Buttons() As Button = {F.Button4, F.Button5, F.Button6, F.Button7, F.Button8, F.Button11, F.Button14, F.Button17}
                For Each Chosen As Button In Buttons
                    Chosen.PerformClick()
                    For i As Integer = 0 To Buttons.Length - 1
                        ' After each click, only the chosen button's panel may be visible, and
                        ' only that button may be Gainsboro while every other button is
                        ' WhiteSmoke.
                        Assert.Equal(Buttons(i) Is Chosen, Tools(i).Visible)
                        Assert.Equal(If(Buttons(i) Is Chosen, Color.Gainsboro, Color.WhiteSmoke), Buttons(i).BackColor)
                    Next
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ColourTimerPicksSwatchesAndCyclesThePenColourWhileThePaletteIsLocked()
        Run(Sub()
                NewCanvas("pic", "40", "40")
                Dim F As Lumia_Splash.Form1 = Forms.Form1
                F.Button17.PerformClick()
                ' The handler must be queued before the swatch click. Accepting the colour dialog
                ' unchanged is expected to leave the swatch black.
                Answer(Sub(Dialog) Dialog.Controls.OfType(Of Button)().First(Function(Button) Button.Text = "OK").PerformClick())
                Raise(F.PictureBox4, "OnClick", EventArgs.Empty)
                Assert.Equal(Color.Black.ToArgb, F.PictureBox4.BackColor.ToArgb)
                ' The third speed is expected to set a 2000 ms interval when the timer is started
                ' with Button18.
                F.RadioButtonSpeed3.Checked = True
                F.Button18.PerformClick()
                Assert.Equal(2000, F.ColourTimer.Interval)
                ' While the cycle runs, both palette panels must be disabled.
                Assert.False(F.Panel8.Enabled Or F.Panel9.Enabled)
                ' The ticks are raised by hand rather than waited for. After two of them, the
                ' stroke below is expected in PictureBox5's colour.
                Raise(F.ColourTimer, "OnTick", EventArgs.Empty)
                Raise(F.ColourTimer, "OnTick", EventArgs.Empty)
                ' The paintbrush has to be chosen again, because Button17 switched to the colour
                ' timer panel.
                F.Button4.PerformClick()
                Drag(5, 20, 35, 20)
                Assert.Equal(F.PictureBox5.BackColor.ToArgb, F.LastImage.GetPixel(20, 20).ToArgb)
                F.Button17.PerformClick()
                ' A second press of Button18 stops the cycle and unlocks the palette.
                F.Button18.PerformClick()
                Assert.True(F.Panel8.Enabled And F.Panel9.Enabled And Not F.ColourTimer.Enabled)
                ' A new colour for the next swatch while stopped: the cycle goes on with it.
                Answer(Sub(Dialog) Dialog.Controls.OfType(Of Button)().First(Function(Button) Button.Text = "OK").PerformClick())
                Raise(F.PictureBox6, "OnClick", EventArgs.Empty)
                F.Button18.PerformClick()
                ' One tick after restarting is expected to move the pen from PictureBox5's colour
                ' to the new PictureBox6 colour.
                Raise(F.ColourTimer, "OnTick", EventArgs.Empty)
                F.Button4.PerformClick()
                Drag(5, 30, 35, 30)
                Assert.Equal(F.PictureBox6.BackColor.ToArgb, F.LastImage.GetPixel(20, 30).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub PenSizeButtonsAndTheirMirrorsSetTheWidthDrawn()
        Run(Sub()
                NewCanvas("pic", "40", "80")
                Dim F As Lumia_Splash.Form1 = Forms.Form1
                ' This counts the non-white pixels in column 20 over 40 rows from Top. The strokes
                ' at y 20 and 60 therefore each fall in a band of their own, rows 0 to 39 and 40
                ' to 79.
                Dim Width As Func(Of Integer, Integer) = Function(Top) Enumerable.Range(Top, 40).Count(Function(Y) F.LastImage.GetPixel(20, Y).ToArgb <> Color.White.ToArgb)
                F.P3RadioButton.PerformClick()
                Drag(5, 20, 35, 20)
                ' The second width is chosen through the control's protected OnClick rather than
                ' PerformClick.
                Raise(F.RadioButton6, "OnClick", EventArgs.Empty)
                Drag(5, 60, 35, 60)
                ' The ranges leave room for smoothed edge pixels: the P3 width must give 10 to 14
                ' dark rows, and RadioButton6 must give 1 to 3.
                Assert.InRange(Width(0), 10, 14)
                Assert.InRange(Width(40), 1, 3)
            End Sub)
    End Sub

    <Fact>
    Public Sub PaintbrushDrawsWhereTheMouseIsDraggedOnlyWhileItIsChosen()
        Run(Sub()
                NewCanvas("pic", "40", "40")
                ' No tool is clicked first, so the freshly created canvas is expected to start on
                ' a black paintbrush.
                Drag(5, 10, 35, 10)
                Assert.Equal(Color.Black.ToArgb, Forms.Form1.LastImage.GetPixel(20, 10).ToArgb)
                ' Strokes are smoothed, so a slanted one has edge pixels between black and white.
                Drag(5, 15, 35, 25)
                ' This checks rows 15 through 25 of column 20, where the slanted line passes.
                Assert.True(Enumerable.Range(15, 11).Select(Function(Y) Forms.Form1.LastImage.GetPixel(20, Y).GetBrightness()).Any(Function(Light) Light > 0 And Light < 1))
                ' Button8 is the fill tool, so a drag must leave the canvas untouched.
                Forms.Form1.Button8.PerformClick()
                Drag(5, 30, 35, 30)
                Assert.Equal(Color.White.ToArgb, Forms.Form1.LastImage.GetPixel(20, 30).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub FillColoursTheAreaAroundTheClickUpToItsEdge()
        Run(Sub()
                NewCanvas("pic", "40", "40")
                ' The stroke starts and ends beyond the edges, so it crosses the full height and
                ' splits the canvas into a left and a right area.
                Drag(20, -5, 20, 45)
                Forms.Form1.Button8.PerformClick()
                ' A click at (5, 5) is in the left area. The fill is expected to blacken all of
                ' it, down to (5, 35), but not to cross the line to (35, 5).
                Raise(Forms.Form1.PictureBox1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.Equal(Color.Black.ToArgb, Forms.Form1.LastImage.GetPixel(5, 35).ToArgb)
                Assert.Equal(Color.White.ToArgb, Forms.Form1.LastImage.GetPixel(35, 5).ToArgb)
            End Sub)
    End Sub

    <Fact>
    Public Sub FillRegionRefusesPointsOnTheFarEdgesAndEndsOnAnAreaOfItsOwnColour()
        Run(Sub()
                NewCanvas("pic", "40", "40")
                ' On a 40 by 40 canvas the valid coordinates are 0 to 39, so an x or a y of 40
                ' must return False.
                Assert.False(Forms.Form1.FillRegion(40, 5, Color.Red))
                Assert.False(Forms.Form1.FillRegion(5, 40, Color.Red))
                Assert.True(Forms.Form1.FillRegion(5, 5, Color.White))
            End Sub)
    End Sub

    <Fact>
    Public Sub TextPreviewDrawsAaWithTheChosenBrush()
        Run(Sub()
                NewCanvas("pic", "400", "400")
                Dim F As Lumia_Splash.Form1 = Forms.Form1
                ' This reads the real screen, so PictureBox3 must be shown and uncovered. It
                ' repaints, pumps events for 500 ms, captures the box, and counts the pixels with
                ' a brightness under 0.2.
                Dim Dark As Func(Of Integer) = Function()
                                                   F.PictureBox3.Refresh()
                                                   Dim Until As Date = Now.AddMilliseconds(500)
                                                   Wait(Function() Now > Until)
                                                   Dim Shot As New Bitmap(F.PictureBox3.Width, F.PictureBox3.Height)
                                                   Graphics.FromImage(Shot).CopyFromScreen(F.PictureBox3.PointToScreen(Point.Empty), Point.Empty, Shot.Size)
                                                   Return Enumerable.Range(0, Shot.Width * Shot.Height).Count(Function(i) Shot.GetPixel(i Mod Shot.Width, i \ Shot.Width).GetBrightness() < 0.2)
                                               End Function
                ' Button7 opens the text tool, whose preview is PictureBox3.
                F.Button7.PerformClick()
                Dim Solid As Integer = Dark()
                F.HatchColorCheck.Checked = True
                Dim Hatch As Integer = Dark()
                ' The hatch must darken at least one pixel but no more than three quarters of the
                ' solid count; with integer division, a Solid of 401 allows 1 to 300.
                Assert.InRange(Hatch, 1, Solid * 3 \ 4)
            End Sub)
    End Sub
End Class
