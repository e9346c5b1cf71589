' Holds the drawing-tool side of Form1: the working colours, pen width, the bitmap that gets
' saved, the remembered save path, and ten palette slots that each have a colour, a flag and a
' ColorDialog. Timer2 keeps repainting a small brush preview and runs any pending open request,
' while ColourTimer steps CurrentColor through the palette boxes' back colours and hands each one
' to ReloadPen. The two toolbars pick their action by the clicked button's tooltip text. Opening a
' file loads a copy into LastImage and empties SavedFileAddress, so the next save asks for a path;
' after that, saves overwrite the remembered path.
Imports System.Drawing.Drawing2D 'To access hatching
Imports System.Drawing.Imaging 'for image transformations
Imports System.Math 'to use TrigFunctions
Imports DevComponents.DotNetBar 'Access Notification RichTab Controls

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'MODULE VAR
    Dim CurrentColor As Color 'Used for solid colour
    Dim CurrentColor2 As Color 'Used for gradient/hatch colour
    ''' <summary>
    ''' Save Project writes this bitmap, and Open and Reset Image replace it with a fresh copy of
    ''' the file on disk.
    ''' </summary>
    Public LastImage As Bitmap ' This is the image
    ''' <summary>
    ''' Passed to ReloadPen on every ColourTimer tick, so colour cycling keeps the current width.
    ''' </summary>
    Dim PenWidth As Single ' This is the pen size
    ''' <summary>
    ''' Empty means the next Save Project shows SaveFileDialog1. It is set only after a successful
    ''' first save and is emptied by NewProjectSub and OpenProjectSub.
    ''' </summary>
    Dim SavedFileAddress As String

    'FONT VAR
    Public openDlg As OpenFileDialog
    ''' <summary>
    ''' Chooses what Timer2 draws the preview with: a fixed 40-point Arial when False, or
    ''' fntdlg2.Font when True. When True, fntdlg2 must already exist or the tick fails.
    ''' </summary>
    Dim FontPreviewEnabled As Boolean
    Dim fntdlg2 As FontDialog

    'DIALOG VAR
    'Pallete 1
    Dim Col1 As Color
    ''' <summary>
    ''' Bol1 to Bol10 mark which palette slot ColourTimer reads next. Each tick clears all of them
    ''' and sets the next one, so at most one is True. If none is True, no branch runs and the
    ''' colour stops changing.
    ''' </summary>
    Dim Bol1 As Boolean
    ''' <summary>
    ''' Each dlgN is shown by clicking its matching palette box, so it must be created before that
    ''' click.
    ''' </summary>
    Dim dlg1 As ColorDialog
    Dim Col2 As Color
    Dim Bol2 As Boolean
    Dim dlg2 As ColorDialog
    Dim Col3 As Color
    Dim Bol3 As Boolean
    Dim dlg3 As ColorDialog
    Dim Col4 As Color
    Dim Bol4 As Boolean
    Dim dlg4 As ColorDialog
    Dim Col5 As Color
    Dim Bol5 As Boolean
    Dim dlg5 As ColorDialog
    'Pallete2
    Dim Col6 As Color
    ''' <summary>
    ''' Slots 6 to 10 follow the same pattern and continue the same cycle after slot 5.
    ''' </summary>
    Dim Bol6 As Boolean
    Dim dlg6 As ColorDialog
    Dim Col7 As Color
    Dim Bol7 As Boolean
    Dim dlg7 As ColorDialog
    Dim Col8 As Color
    Dim Bol8 As Boolean
    Dim dlg8 As ColorDialog
    Dim Col9 As Color
    Dim Bol9 As Boolean
    Dim dlg9 As ColorDialog
    Dim Col10 As Color
    Dim Bol10 As Boolean
    Dim dlg10 As ColorDialog

    ''' <summary>
    ''' The main canvas. Timer2 sizes Panel3 and WarningBox1 from it, and PrintPage prints its
    ''' Image.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    ''' <summary>
    ''' Each tool panel below is hidden when another tool's button shows its own panel, as
    ''' Button17_Click does for the colour timer.
    ''' </summary>
    Friend WithEvents TextTool As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FillTool As System.Windows.Forms.Panel
    Friend WithEvents PaintbrushTool As System.Windows.Forms.Panel
    Friend WithEvents P2RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents P1RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents P3RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeTool As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents EraserTool As System.Windows.Forms.Panel
    ''' <summary>
    ''' Reused for both save results. Its options button is shown only after a failure, and clicking
    ''' it opens Help.
    ''' </summary>
    Friend WithEvents WarningBox1 As DevComponents.DotNetBar.Controls.WarningBox
    ''' <summary>
    ''' These three buttons pick the preview brush: solid uses CurrentColor only, while gradient and
    ''' hatch mix CurrentColor with CurrentColor2.
    ''' </summary>
    Friend WithEvents HatchColorCheck As System.Windows.Forms.RadioButton
    Friend WithEvents SolidColorCheck As System.Windows.Forms.RadioButton
    Friend WithEvents GradColorCheck As System.Windows.Forms.RadioButton
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents ImageEffectsTool As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents InsertImageTool As System.Windows.Forms.Panel

    'COLOUR CHANGE FUNCTION
    Dim firstgo As Boolean 'Used to determine whether the form has loaded
    ''' <summary>
    ''' Each tick redraws the "Aa" preview straight onto PictureBox3 with the current brush style.
    ''' Nothing clears the box first, so the new text lands on whatever is already shown.
    ''' A tick after OpenProjAvailable was set first runs OpenProjectSub, once.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The flag is cleared before the modal open dialog runs, so a tick raised while that
        ' dialog is pumping messages cannot open a second one.
        If OpenProjAvailable = True Then
            OpenProjAvailable = False
            OpenProjectSub()
        End If
        ' Location is the box's position inside its parent, but here it is used as the text origin
        ' on the box's own surface. A box placed at (10, 20) therefore draws its text starting at
        ' (10, 20) within itself.
        Dim Location As Point = PictureBox3.Location
        ' The tick's Graphics and brush are released at its end.
        Dim Preview As Graphics = PictureBox3.CreateGraphics()
        ' Stays Nothing when no brush-style button is checked; then nothing is drawn and the
        ' dispose at the end is skipped.
        Dim PreviewBrush As Brush = Nothing

        If FontPreviewEnabled = False Then
            'ARIAL 40
            Dim Aa As String = "Aa"
            Dim arial40 As New Font("Arial", 40)


            If SolidColorCheck.Checked = True Then
                PreviewBrush = New SolidBrush(CurrentColor)
                Preview.DrawString(Aa, arial40, PreviewBrush, Location)
            ElseIf GradColorCheck.Checked = True Then
                ' The gradient spans a 50 by 50 square at the text origin and repeats beyond it,
                ' so the colours cycle about every 50 pixels across the 40-point text. It runs
                ' from the upper-right corner to the lower-left.
                Dim GradientBrushSize As New Size(50, 50)
                Dim rect As Rectangle = New Rectangle(Location, GradientBrushSize)
                PreviewBrush = New LinearGradientBrush(rect, CurrentColor, CurrentColor2, LinearGradientMode.BackwardDiagonal)
                Preview.DrawString(Aa, arial40, PreviewBrush, Location)
            ElseIf HatchColorCheck.Checked = True Then
                ' CurrentColor draws the hatch lines and CurrentColor2 fills the spaces between
                ' them.
                PreviewBrush = New HatchBrush(HatchStyle.BackwardDiagonal, CurrentColor, CurrentColor2)
                Preview.DrawString(Aa, arial40, PreviewBrush, Location)

            End If
            ' A new Font is built on every tick, so it is released here. The fntdlg2 font in the
            ' other branch belongs to the dialog and is not disposed.
            arial40.Dispose()

        ElseIf FontPreviewEnabled = True Then
            'FONT PREVIEW

            Dim Aa2 As String = "Aa"

            If SolidColorCheck.Checked = True Then
                PreviewBrush = New SolidBrush(CurrentColor)
                ' Draws with whatever font the font dialog last held.
                Preview.DrawString(Aa2, fntdlg2.Font, PreviewBrush, Location)
            ElseIf GradColorCheck.Checked = True Then
                Dim GradientBrushSize As New Size(50, 50)
                Dim rect As Rectangle = New Rectangle(Location, GradientBrushSize)
                PreviewBrush = New LinearGradientBrush(rect, CurrentColor, CurrentColor2, LinearGradientMode.BackwardDiagonal)
                Preview.DrawString(Aa2, fntdlg2.Font, PreviewBrush, Location)
            ElseIf HatchColorCheck.Checked = True Then
                PreviewBrush = New HatchBrush(HatchStyle.BackwardDiagonal, CurrentColor, CurrentColor2)
                Preview.DrawString(Aa2, fntdlg2.Font, PreviewBrush, Location)
            End If

        End If
        Preview.Dispose()
        If PreviewBrush IsNot Nothing Then PreviewBrush.Dispose()
        ' Panel3 keeps a width of 161 and follows the canvas height. Doing this every tick means
        ' it catches up with canvas size changes within one timer interval.
        Panel3.Size = New Size(161, PictureBox1.Size.Height)
        WarningBox1.Size = New Size(PictureBox1.Size.Width, 34)
    End Sub

    ''' <summary>
    ''' RadioButton6 and 3 select P1, RadioButton5 and 2 select P2, and RadioButton4 and 1 select
    ''' P3. Each handler also clears the other two explicitly.
    ''' </summary>
    Private Sub RadioButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.Click
        P1RadioButton.Checked = True
        P2RadioButton.Checked = False
        P3RadioButton.Checked = False
    End Sub

    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        P2RadioButton.Checked = True
        P3RadioButton.Checked = False
        P1RadioButton.Checked = False
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        P3RadioButton.Checked = True
        P1RadioButton.Checked = False
        P2RadioButton.Checked = False
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        P1RadioButton.Checked = True
        P2RadioButton.Checked = False
        P3RadioButton.Checked = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        P2RadioButton.Checked = True
        P3RadioButton.Checked = False
        P1RadioButton.Checked = False
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        P3RadioButton.Checked = True
        P1RadioButton.Checked = False
        P2RadioButton.Checked = False
    End Sub

    ''' <summary>
    ''' Opens Help on its first tab as a modal dialog.
    ''' </summary>
    Private Sub WarningBox1_OptionsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WarningBox1.OptionsClick
        Help.TabControl1.SelectedTab = Help.TabItem1
        Help.ShowDialog()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print.ShowDialog()
    End Sub

    ''' <summary>
    ''' Draws the canvas image at the position of Print's PictureBox1, used here as page
    ''' coordinates. HasMorePages is never set, so exactly one page prints. PictureBox1.Image must
    ''' not be Nothing.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawImage(Me.PictureBox1.Image, Print.PictureBox1.Location)
    End Sub


    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Share.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows only the colour-timer panel. Visible is normally True right after Show, so this button
    ''' gets the Gainsboro highlight, and every other tool button is reset to WhiteSmoke so that
    ''' only one looks selected.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        EraserTool.Hide() 'hide other properties toolbars
        ColourTimerTool.Show()
        ShapeTool.Hide() 'hide other properties toolbars
        InsertImageTool.Hide()
        PaintbrushTool.Hide()
        TextTool.Hide()
        FillTool.Hide()
        ImageEffectsTool.Hide()

        If ColourTimerTool.Visible = True Then
            Button17.BackColor = Color.Gainsboro
        Else
            Button17.BackColor = Color.WhiteSmoke
        End If

        'RESET OTHER COLOURS
        Button4.BackColor = Color.WhiteSmoke
        Button6.BackColor = Color.WhiteSmoke
        Button14.BackColor = Color.WhiteSmoke
        Button5.BackColor = Color.WhiteSmoke
        Button7.BackColor = Color.WhiteSmoke
        Button8.BackColor = Color.WhiteSmoke
        Button11.BackColor = Color.WhiteSmoke

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        ' Interval is in milliseconds, so speeds 2 to 4 mean one colour step every 1, 2 or 3
        ' seconds. If none of them is checked, the earlier interval stays.
        If RadioButtonSpeed2.Checked = True Then
            ColourTimer.Interval = 1000
        ElseIf RadioButtonSpeed3.Checked = True Then
            ColourTimer.Interval = 2000
        ElseIf RadioButtonSpeed4.Checked = True Then
            ColourTimer.Interval = 3000
        End If
        ' The button's text records the timer state. Panel8 and Panel9 are disabled while cycling
        ' runs and re-enabled when it stops. The interval is set before this check, so it is
        ' applied on Stop as well.
        If Button18.Text = "Start" Then
            ColourTimer.Enabled = True
            Panel9.Enabled = False
            Panel8.Enabled = False
            Button18.Text = "Stop"
        ElseIf Button18.Text = "Stop" Then
            ColourTimer.Enabled = False
            Panel9.Enabled = True
            Panel8.Enabled = True
            Button18.Text = "Start"
        End If
    End Sub
    ''' <summary>
    ''' A cancelled dialog changes nothing. The chosen colour goes into the box's BackColor, which
    ''' is the value ColourTimer actually reads for this slot.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If dlg1.ShowDialog() = DialogResult.OK Then
            Col1 = dlg1.Color
            PictureBox4.BackColor = Col1
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If dlg2.ShowDialog() = DialogResult.OK Then
            Col2 = dlg2.Color
            PictureBox5.BackColor = Col2
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If dlg3.ShowDialog() = DialogResult.OK Then
            Col3 = dlg3.Color
            PictureBox6.BackColor = Col3
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        If dlg4.ShowDialog() = DialogResult.OK Then
            Col4 = dlg4.Color
            PictureBox7.BackColor = Col4
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        If dlg5.ShowDialog() = DialogResult.OK Then
            Col5 = dlg5.Color
            PictureBox8.BackColor = Col5
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        If dlg6.ShowDialog() = DialogResult.OK Then
            Col6 = dlg6.Color
            PictureBox9.BackColor = Col6
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        If dlg7.ShowDialog() = DialogResult.OK Then
            Col7 = dlg7.Color
            PictureBox3.ImageLocation = ""
            PictureBox10.BackColor = Col7
        End If
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        If dlg8.ShowDialog() = DialogResult.OK Then
            Col8 = dlg8.Color
            PictureBox11.BackColor = Col8
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        If dlg9.ShowDialog() = DialogResult.OK Then
            Col9 = dlg9.Color
            PictureBox12.BackColor = Col9
            PictureBox3.ImageLocation = ""
        End If
    End Sub

    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If dlg10.ShowDialog() = DialogResult.OK Then
            Col10 = dlg10.Color
            PictureBox13.BackColor = Col10
            PictureBox3.ImageLocation = ""
        End If
    End Sub
    Dim GridEn As Boolean
    ''' <summary>
    ''' Each tick copies one palette box's BackColor into CurrentColor, reloads the pen, and moves
    ''' the marker to the next slot. For example, a tick with Bol3 set applies PictureBox6's colour
    ''' and sets Bol4, so the next tick uses PictureBox7. At a 2000 ms interval, one full pass
    ''' through all ten slots takes 20 seconds.
    ''' </summary>
    Private Sub ColourTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColourTimer.Tick

        ' Seeds the cycle at slot 1 once, then clears firstgo so later ticks follow the flags.
        If firstgo = True Then
            Bol1 = True 'Enable the first pallette
            firstgo = False 'so that it doesn't go back to 2 next tick
        End If

        ' Only the first True flag's branch runs in this ElseIf chain, and every branch rewrites
        ' all ten flags, which keeps exactly one marker set.
        If Bol1 = True Then
            CurrentColor = PictureBox4.BackColor
            Bol1 = False
            Bol2 = True
            Bol3 = False
            Bol4 = False
            Bol5 = False
            Bol6 = False
            Bol7 = False
            Bol8 = False
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol2 = True Then
            CurrentColor = PictureBox5.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = True
            Bol4 = False
            Bol5 = False
            Bol6 = False
            Bol7 = False
            Bol8 = False
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol3 = True Then
            CurrentColor = PictureBox6.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = False
            Bol4 = True
            Bol5 = False
            Bol6 = False
            Bol7 = False
            Bol8 = False
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol4 = True Then
            CurrentColor = PictureBox7.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = False
            Bol4 = False
            Bol5 = True
            Bol6 = False
            Bol7 = False
            Bol8 = False
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol5 = True Then
            CurrentColor = PictureBox8.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = False
            Bol4 = False
            Bol5 = False
            Bol6 = True
            Bol7 = False
            Bol8 = False
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol6 = True Then
            CurrentColor = PictureBox9.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = False
            Bol4 = False
            Bol5 = False
            Bol6 = False
            Bol7 = True
            Bol8 = False
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol7 = True Then
            CurrentColor = PictureBox10.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = False
            Bol4 = False
            Bol5 = False
            Bol6 = False
            Bol7 = False
            Bol8 = True
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol8 = True Then
            CurrentColor = PictureBox11.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = False
            Bol4 = False
            Bol5 = False
            Bol6 = False
            Bol7 = False
            Bol8 = False
            Bol9 = True
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol9 = True Then
            CurrentColor = PictureBox12.BackColor
            Bol1 = False
            Bol2 = False
            Bol3 = False
            Bol4 = False
            Bol5 = False
            Bol6 = False
            Bol7 = False
            Bol8 = False
            Bol9 = False
            Bol10 = True
            ReloadPen(Me.PenWidth, CurrentColor)

        ElseIf Bol10 = True Then
            CurrentColor = PictureBox13.BackColor
            Bol1 = True
            Bol2 = False
            Bol3 = False
            Bol4 = False
            Bol5 = False
            Bol6 = False
            Bol7 = False
            Bol8 = False
            Bol9 = False
            Bol10 = False
            ReloadPen(Me.PenWidth, CurrentColor)
        End If

    End Sub

    ''' <summary>
    ''' Clears the canvas, forgets the save path so the next save prompts, and stops colour cycling,
    ''' putting Panel8, Panel9 and Button18 back in their Start state as Button18_Click would.
    ''' </summary>
    Sub NewProjectSub()
        ClearScreen()
        SavedFileAddress = ""
        ColourTimer.Enabled = False
        Panel8.Enabled = True
        Panel9.Enabled = True
        Button18.Text = "Start"
        New_Project.TextBox1.ForeColor = Color.DimGray
    End Sub
    ''' <summary>
    ''' If the dialog is cancelled, the canvas, LastImage, the title and the save path all stay as
    ''' they were.
    ''' </summary>
    Sub OpenProjectSub()
        openDlg.Title = "Open image..."
        If openDlg.ShowDialog() = DialogResult.OK Then
            PictureBox1.ImageLocation = openDlg.FileName
            ' LastImage is the bitmap that gets saved and reset, separate from the file
            ' PictureBox1 loads through ImageLocation. It is a copy, so the file is not held open
            ' and GDI+ can draw on it whatever the file's pixel format.
            Using Opened As New Bitmap(openDlg.FileName)
                LastImage = New Bitmap(Opened)
            End Using
            ' Runs only after LastImage has been replaced, so the refresh uses the newly opened
            ' bitmap.
            UpdateImage()
            Me.Text = "Lumia Splash - " + openDlg.FileName
            New_Project.NewProjNameTXT = openDlg.FileName
            ' Presetting the name makes the save dialog default to the opened file. SavedFileAddress
            ' is emptied, so the next save asks for a path instead of overwriting an earlier file.
            SaveFileDialog1.FileName = openDlg.FileName
            SavedFileAddress = ""
        End If
    End Sub

    ''' <summary>
    ''' Actions are matched by tooltip text, so changing a button's tooltip silently disconnects it
    ''' from its action here.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        If e.Button.ToolTipText = "New Project" Then
            New_Project.Show()
        ElseIf e.Button.ToolTipText = "Save Project" Then
            ' With no remembered path the user is asked for one; otherwise the earlier file is
            ' overwritten without asking.
            If SavedFileAddress = "" Then
                If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Try
                        LastImage.Save(SaveFileDialog1.FileName)
                        ' The path is kept only once the write succeeded, so a failed save asks again.
                        SavedFileAddress = SaveFileDialog1.FileName
                        Me.Text = "Lumia Splash - " + SaveFileDialog1.FileName
                        New_Project.NewProjNameTXT = SaveFileDialog1.FileName
                        Me.WarningBox1.Image = My.Resources.information__16x16_
                        Me.WarningBox1.OptionsButtonVisible = False
                        Me.WarningBox1.Text = "<b>Information</b> project was successfully saved"
                        Me.WarningBox1.Show()
                    Catch ex As Exception

                        Me.WarningBox1.Image = My.Resources.warning
                        Me.WarningBox1.OptionsButtonVisible = True
                        Me.WarningBox1.Text = "<b>Warning</b> project failed to save. Error Code: 001"
                        Me.WarningBox1.Show()

                    End Try
                End If
            Else
                ' Saves quietly to the path remembered from the first successful save.
                Try
                    LastImage.Save(SavedFileAddress)
                    Me.Text = "Lumia Splash - " + SavedFileAddress
                    Me.WarningBox1.Image = My.Resources.information__16x16_
                    Me.WarningBox1.OptionsButtonVisible = False
                    Me.WarningBox1.Text = "<b>Information</b> project was successfully saved"
                    Me.WarningBox1.Show()
                Catch ex As Exception

                    Me.WarningBox1.Image = My.Resources.warning
                    Me.WarningBox1.OptionsButtonVisible = True
                    Me.WarningBox1.Text = "<b>Warning</b> project failed to save. Error Code: 001"
                    Me.WarningBox1.Show()

                End Try
            End If
        ElseIf e.Button.ToolTipText = "Open Project" Then
            OpenProjectSub()
        ElseIf e.Button.ToolTipText = "Print Project" Then
            Print.ShowDialog()
        ElseIf e.Button.ToolTipText = "Email Project" Then
            Share.ShowDialog()
        ElseIf e.Button.ToolTipText = "Help / Info" Then
            About.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Dispatches by tooltip as ToolBar1 does. The grid button's own tooltip holds its toggle
    ''' state, switching between Enable and Disable on each click.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        'Reset Rotate Grid
        If e.Button.ToolTipText = "Reset Image" Then
            ' An empty FileName means no file was opened, so there is nothing to reset to.
            ' Otherwise the file is reloaded from disk. If a save went to that same path, which
            ' the preset save name allows, Reset brings back the saved state rather than the
            ' originally opened one.
            If openDlg.FileName = "" Then

            Else
                Using Opened As New Bitmap(openDlg.FileName)
                    LastImage = New Bitmap(Opened)
                End Using
                UpdateImage()
            End If

        ElseIf e.Button.ToolTipText = "Rotate Image" Then
            Rotate.ShowDialog()
        ElseIf e.Button.ToolTipText = "Enable Grid" Then
            ' The grid flag is set here and takes effect when PictureBox1 repaints after the
            ' Invalidate below.
            GridEn = True
            e.Button.ToolTipText = "Disable Grid"
        ElseIf e.Button.ToolTipText = "Disable Grid" Then
            GridEn = False
            e.Button.ToolTipText = "Enable Grid"
        End If
        ' Runs after every button, including Rotate once its modal dialog has closed, so the
        ' canvas repaints with the current image and grid setting.
        PictureBox1.Invalidate()
    End Sub

End Class
