<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBar2 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.PaintbrushTool = New System.Windows.Forms.Panel()
        Me.P1RadioButton = New System.Windows.Forms.RadioButton()
        Me.P2RadioButton = New System.Windows.Forms.RadioButton()
        Me.P3RadioButton = New System.Windows.Forms.RadioButton()
        Me.ShapeTool = New System.Windows.Forms.Panel()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.EraserTool = New System.Windows.Forms.Panel()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TextTool = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SolidColorCheck = New System.Windows.Forms.RadioButton()
        Me.GradColorCheck = New System.Windows.Forms.RadioButton()
        Me.HatchColorCheck = New System.Windows.Forms.RadioButton()
        Me.FillTool = New System.Windows.Forms.Panel()
        Me.ImageEffectsTool = New System.Windows.Forms.Panel()
        Me.InsertImageTool = New System.Windows.Forms.Panel()
        Me.ColourTimerTool = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.RadioButtonSpeed2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSpeed3 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSpeed4 = New System.Windows.Forms.RadioButton()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.WarningBox1 = New DevComponents.DotNetBar.Controls.WarningBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ColourTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton8})
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1 - ToolBarButton8
        '
        Me.ToolBarButton1.Text = "New"
        Me.ToolBarButton1.ToolTipText = "New Project"
        Me.ToolBarButton2.Text = "Open"
        Me.ToolBarButton2.ToolTipText = "Open Project"
        Me.ToolBarButton3.Text = "Save"
        Me.ToolBarButton3.ToolTipText = "Save Project"
        Me.ToolBarButton5.Text = "Print"
        Me.ToolBarButton5.ToolTipText = "Print Project"
        Me.ToolBarButton6.Text = "Email"
        Me.ToolBarButton6.ToolTipText = "Email Project"
        Me.ToolBarButton8.Text = "Help"
        Me.ToolBarButton8.ToolTipText = "Help / Info"
        '
        'ToolBar2
        '
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.ToolBarButton15, Me.ToolBarButton7})
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton4, ToolBarButton15, ToolBarButton7
        '
        Me.ToolBarButton4.Text = "Reset"
        Me.ToolBarButton4.ToolTipText = "Reset Image"
        Me.ToolBarButton15.Text = "Rotate"
        Me.ToolBarButton15.ToolTipText = "Rotate Image"
        Me.ToolBarButton7.Text = "Grid"
        Me.ToolBarButton7.ToolTipText = "Enable Grid"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button11)
        Me.Panel3.Controls.Add(Me.Button14)
        Me.Panel3.Controls.Add(Me.Button17)
        Me.Panel3.Controls.Add(Me.PaintbrushTool)
        Me.Panel3.Controls.Add(Me.ShapeTool)
        Me.Panel3.Controls.Add(Me.EraserTool)
        Me.Panel3.Controls.Add(Me.TextTool)
        Me.Panel3.Controls.Add(Me.FillTool)
        Me.Panel3.Controls.Add(Me.ImageEffectsTool)
        Me.Panel3.Controls.Add(Me.InsertImageTool)
        Me.Panel3.Controls.Add(Me.ColourTimerTool)
        Me.Panel3.Location = New System.Drawing.Point(0, 90)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(161, 552)
        '
        'Button4 - Button17
        '
        Me.Button4.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4.Location = New System.Drawing.Point(3, 3)
        Me.Button4.Size = New System.Drawing.Size(76, 26)
        Me.Button4.Text = "Paintbrush"
        Me.Button5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button5.Location = New System.Drawing.Point(82, 3)
        Me.Button5.Size = New System.Drawing.Size(76, 26)
        Me.Button5.Text = "Shapes"
        Me.Button6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button6.Location = New System.Drawing.Point(3, 32)
        Me.Button6.Size = New System.Drawing.Size(76, 26)
        Me.Button6.Text = "Eraser"
        Me.Button7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button7.Location = New System.Drawing.Point(82, 32)
        Me.Button7.Size = New System.Drawing.Size(76, 26)
        Me.Button7.Text = "Text"
        Me.Button8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button8.Location = New System.Drawing.Point(3, 61)
        Me.Button8.Size = New System.Drawing.Size(76, 26)
        Me.Button8.Text = "Fill"
        Me.Button11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button11.Location = New System.Drawing.Point(82, 61)
        Me.Button11.Size = New System.Drawing.Size(76, 26)
        Me.Button11.Text = "Effects"
        Me.Button14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button14.Location = New System.Drawing.Point(3, 90)
        Me.Button14.Size = New System.Drawing.Size(76, 26)
        Me.Button14.Text = "Insert"
        Me.Button17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button17.Location = New System.Drawing.Point(82, 90)
        Me.Button17.Size = New System.Drawing.Size(76, 26)
        Me.Button17.Text = "Timer"
        '
        'PaintbrushTool
        '
        Me.PaintbrushTool.Controls.Add(Me.P1RadioButton)
        Me.PaintbrushTool.Controls.Add(Me.P2RadioButton)
        Me.PaintbrushTool.Controls.Add(Me.P3RadioButton)
        Me.PaintbrushTool.Location = New System.Drawing.Point(3, 122)
        Me.PaintbrushTool.Name = "PaintbrushTool"
        Me.PaintbrushTool.Size = New System.Drawing.Size(155, 260)
        Me.P1RadioButton.Checked = True
        Me.P1RadioButton.Location = New System.Drawing.Point(5, 5)
        Me.P1RadioButton.Text = "Small"
        Me.P2RadioButton.Location = New System.Drawing.Point(5, 28)
        Me.P2RadioButton.Text = "Medium"
        Me.P3RadioButton.Location = New System.Drawing.Point(5, 51)
        Me.P3RadioButton.Text = "Large"
        '
        'ShapeTool
        '
        Me.ShapeTool.Controls.Add(Me.RadioButton6)
        Me.ShapeTool.Controls.Add(Me.RadioButton5)
        Me.ShapeTool.Controls.Add(Me.RadioButton4)
        Me.ShapeTool.Location = New System.Drawing.Point(3, 122)
        Me.ShapeTool.Name = "ShapeTool"
        Me.ShapeTool.Size = New System.Drawing.Size(155, 260)
        Me.ShapeTool.Visible = False
        Me.RadioButton6.Location = New System.Drawing.Point(5, 5)
        Me.RadioButton6.Text = "Small"
        Me.RadioButton5.Location = New System.Drawing.Point(5, 28)
        Me.RadioButton5.Text = "Medium"
        Me.RadioButton4.Location = New System.Drawing.Point(5, 51)
        Me.RadioButton4.Text = "Large"
        '
        'EraserTool
        '
        Me.EraserTool.Controls.Add(Me.RadioButton3)
        Me.EraserTool.Controls.Add(Me.RadioButton2)
        Me.EraserTool.Controls.Add(Me.RadioButton1)
        Me.EraserTool.Location = New System.Drawing.Point(3, 122)
        Me.EraserTool.Name = "EraserTool"
        Me.EraserTool.Size = New System.Drawing.Size(155, 260)
        Me.EraserTool.Visible = False
        Me.RadioButton3.Location = New System.Drawing.Point(5, 5)
        Me.RadioButton3.Text = "Small"
        Me.RadioButton2.Location = New System.Drawing.Point(5, 28)
        Me.RadioButton2.Text = "Medium"
        Me.RadioButton1.Location = New System.Drawing.Point(5, 51)
        Me.RadioButton1.Text = "Large"
        '
        'TextTool
        '
        Me.TextTool.Controls.Add(Me.PictureBox3)
        Me.TextTool.Controls.Add(Me.TextBox1)
        Me.TextTool.Controls.Add(Me.SolidColorCheck)
        Me.TextTool.Controls.Add(Me.GradColorCheck)
        Me.TextTool.Controls.Add(Me.HatchColorCheck)
        Me.TextTool.Location = New System.Drawing.Point(3, 122)
        Me.TextTool.Name = "TextTool"
        Me.TextTool.Size = New System.Drawing.Size(155, 260)
        Me.TextTool.Visible = False
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox3.Size = New System.Drawing.Size(149, 70)
        Me.TextBox1.Location = New System.Drawing.Point(3, 79)
        Me.TextBox1.Size = New System.Drawing.Size(149, 21)
        Me.SolidColorCheck.Checked = True
        Me.SolidColorCheck.Location = New System.Drawing.Point(5, 106)
        Me.SolidColorCheck.Text = "Solid"
        Me.GradColorCheck.Location = New System.Drawing.Point(5, 129)
        Me.GradColorCheck.Text = "Gradient"
        Me.HatchColorCheck.Location = New System.Drawing.Point(5, 152)
        Me.HatchColorCheck.Text = "Hatch"
        '
        'FillTool, ImageEffectsTool, InsertImageTool
        '
        Me.FillTool.Location = New System.Drawing.Point(3, 122)
        Me.FillTool.Name = "FillTool"
        Me.FillTool.Size = New System.Drawing.Size(155, 260)
        Me.FillTool.Visible = False
        Me.ImageEffectsTool.Location = New System.Drawing.Point(3, 122)
        Me.ImageEffectsTool.Name = "ImageEffectsTool"
        Me.ImageEffectsTool.Size = New System.Drawing.Size(155, 260)
        Me.ImageEffectsTool.Visible = False
        Me.InsertImageTool.Location = New System.Drawing.Point(3, 122)
        Me.InsertImageTool.Name = "InsertImageTool"
        Me.InsertImageTool.Size = New System.Drawing.Size(155, 260)
        Me.InsertImageTool.Visible = False
        '
        'ColourTimerTool
        '
        Me.ColourTimerTool.Controls.Add(Me.Panel8)
        Me.ColourTimerTool.Controls.Add(Me.Panel9)
        Me.ColourTimerTool.Controls.Add(Me.Button18)
        Me.ColourTimerTool.Location = New System.Drawing.Point(3, 122)
        Me.ColourTimerTool.Name = "ColourTimerTool"
        Me.ColourTimerTool.Size = New System.Drawing.Size(155, 260)
        Me.ColourTimerTool.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox4, Me.PictureBox5, Me.PictureBox6, Me.PictureBox7, Me.PictureBox8, Me.PictureBox9, Me.PictureBox10, Me.PictureBox11, Me.PictureBox12, Me.PictureBox13})
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Size = New System.Drawing.Size(155, 64)
        Me.PictureBox4.BackColor = System.Drawing.Color.Red
        Me.PictureBox4.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox5.BackColor = System.Drawing.Color.Orange
        Me.PictureBox5.Location = New System.Drawing.Point(35, 5)
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.BackColor = System.Drawing.Color.Yellow
        Me.PictureBox6.Location = New System.Drawing.Point(65, 5)
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox7.BackColor = System.Drawing.Color.Green
        Me.PictureBox7.Location = New System.Drawing.Point(95, 5)
        Me.PictureBox7.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox8.BackColor = System.Drawing.Color.Cyan
        Me.PictureBox8.Location = New System.Drawing.Point(125, 5)
        Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox9.BackColor = System.Drawing.Color.Blue
        Me.PictureBox9.Location = New System.Drawing.Point(5, 35)
        Me.PictureBox9.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox10.BackColor = System.Drawing.Color.Purple
        Me.PictureBox10.Location = New System.Drawing.Point(35, 35)
        Me.PictureBox10.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox11.BackColor = System.Drawing.Color.Brown
        Me.PictureBox11.Location = New System.Drawing.Point(65, 35)
        Me.PictureBox11.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox12.BackColor = System.Drawing.Color.Gray
        Me.PictureBox12.Location = New System.Drawing.Point(95, 35)
        Me.PictureBox12.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox13.BackColor = System.Drawing.Color.Black
        Me.PictureBox13.Location = New System.Drawing.Point(125, 35)
        Me.PictureBox13.Size = New System.Drawing.Size(24, 24)
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.RadioButtonSpeed2)
        Me.Panel9.Controls.Add(Me.RadioButtonSpeed3)
        Me.Panel9.Controls.Add(Me.RadioButtonSpeed4)
        Me.Panel9.Location = New System.Drawing.Point(0, 68)
        Me.Panel9.Size = New System.Drawing.Size(155, 74)
        Me.RadioButtonSpeed2.Checked = True
        Me.RadioButtonSpeed2.Location = New System.Drawing.Point(5, 3)
        Me.RadioButtonSpeed2.Text = "1 second"
        Me.RadioButtonSpeed3.Location = New System.Drawing.Point(5, 26)
        Me.RadioButtonSpeed3.Text = "2 seconds"
        Me.RadioButtonSpeed4.Location = New System.Drawing.Point(5, 49)
        Me.RadioButtonSpeed4.Text = "3 seconds"
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button18.Location = New System.Drawing.Point(5, 146)
        Me.Button18.Size = New System.Drawing.Size(76, 26)
        Me.Button18.Text = "Start"
        '
        'WarningBox1
        '
        Me.WarningBox1.Location = New System.Drawing.Point(161, 90)
        Me.WarningBox1.Name = "WarningBox1"
        Me.WarningBox1.Size = New System.Drawing.Size(786, 34)
        Me.WarningBox1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(161, 124)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(786, 552)
        Me.PictureBox1.WaitOnLoad = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "bmp"
        Me.SaveFileDialog1.Filter = "Bitmap (*.bmp)|*.bmp|All files (*.*)|*.*"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'ColourTimer
        '
        Me.ColourTimer.Interval = 1000
        '
        'Form1
        '
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(960, 690)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.WarningBox1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolBar2)
        Me.Controls.Add(Me.ToolBar1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lumia Splash"
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
End Class
