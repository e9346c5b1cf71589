<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class New_Project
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(New_Project))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BlankProjCheck = New System.Windows.Forms.Button()
        Me.OpenProjCheck = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(15, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Project Name : "
        '
        'TextBox2
        '
        Me.TextBox2.AllowDrop = True
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox2.Location = New System.Drawing.Point(125, 211)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(54, 24)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = "786"
        '
        'TextBox3
        '
        Me.TextBox3.AllowDrop = True
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.TextBox3.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox3.Location = New System.Drawing.Point(205, 211)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(54, 24)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = "552"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(15, 214)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Canvas Size : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(185, 214)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "x"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 16.0!)
        Me.Label4.Location = New System.Drawing.Point(10, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 26)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "New Project"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gainsboro
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(334, 207)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 29)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Create Project"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox1.Border.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.TextBox1.Border.BorderColor = System.Drawing.Color.DimGray
        Me.TextBox1.Border.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.TextBox1.Border.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.TextBox1.Border.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.Border.TextColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(125, 167)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PreventEnterBeep = True
        Me.TextBox1.Size = New System.Drawing.Size(313, 24)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.TextBox1.WatermarkText = "Enter Project Name here..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(15, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 14)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Project Type : "
        '
        'BlankProjCheck
        '
        Me.BlankProjCheck.BackColor = System.Drawing.Color.Gainsboro
        Me.BlankProjCheck.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BlankProjCheck.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.BlankProjCheck.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.BlankProjCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BlankProjCheck.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.BlankProjCheck.ForeColor = System.Drawing.Color.DimGray
        Me.BlankProjCheck.Image = CType(resources.GetObject("BlankProjCheck.Image"), System.Drawing.Image)
        Me.BlankProjCheck.Location = New System.Drawing.Point(125, 59)
        Me.BlankProjCheck.Name = "BlankProjCheck"
        Me.BlankProjCheck.Size = New System.Drawing.Size(105, 86)
        Me.BlankProjCheck.TabIndex = 16
        Me.BlankProjCheck.Text = "Blank Project"
        Me.BlankProjCheck.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BlankProjCheck.UseVisualStyleBackColor = False
        '
        'OpenProjCheck
        '
        Me.OpenProjCheck.BackColor = System.Drawing.Color.White
        Me.OpenProjCheck.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.OpenProjCheck.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.OpenProjCheck.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.OpenProjCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OpenProjCheck.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.OpenProjCheck.ForeColor = System.Drawing.Color.DimGray
        Me.OpenProjCheck.Image = CType(resources.GetObject("OpenProjCheck.Image"), System.Drawing.Image)
        Me.OpenProjCheck.Location = New System.Drawing.Point(229, 59)
        Me.OpenProjCheck.Name = "OpenProjCheck"
        Me.OpenProjCheck.Size = New System.Drawing.Size(105, 86)
        Me.OpenProjCheck.TabIndex = 18
        Me.OpenProjCheck.Text = "Open Project"
        Me.OpenProjCheck.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OpenProjCheck.UseVisualStyleBackColor = False
        '
        'New_Project
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(454, 266)
        Me.Controls.Add(Me.OpenProjCheck)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BlankProjCheck)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "New_Project"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Project"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BlankProjCheck As System.Windows.Forms.Button
    Friend WithEvents OpenProjCheck As System.Windows.Forms.Button
End Class
