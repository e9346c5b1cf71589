' Stand-in for the DevComponents DotNetBar control library, which no package registry serves: small working
' replacements, built on the Windows Forms controls they resemble, for the members that Lumia Splash uses.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Enum eStyleBorderType
        Solid
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eWatermarkBehavior
        HideNonEmpty
    End Enum

    ''' <summary>The border settings of a TextBoxX, kept as they are set.</summary>
    Public Class ElementStyle
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderColor As Color
        Public Property [Class] As String
        Public Property CornerType As eCornerType
        Public Property TextColor As Color
    End Class

    ''' <summary>
    ''' In this stub it adds nothing to Component and shows no tooltips, unlike DotNetBar's
    ''' SuperTooltip.
    ''' </summary>
    Public Class SuperTooltip
        Inherits System.ComponentModel.Component
    End Class

    Public Class TabControl
        Inherits System.Windows.Forms.TabControl
    End Class

    Public Class TabItem
        Inherits System.Windows.Forms.TabPage
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A TextBox that shows WatermarkText while it is empty.</summary>
    Public Class TextBoxX
        Inherits System.Windows.Forms.TextBox

        Private WithEvents Watermark As New Label With {.ForeColor = Color.Gray, .Location = New Point(1, 1), .AutoSize = True}

        ''' <summary>
        ''' Border is stored but never painted in this stub, whereas DotNetBar's TextBoxX draws the
        ''' border it describes.
        ''' </summary>
        Public ReadOnly Property Border As New ElementStyle
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkBehavior As eWatermarkBehavior

        Public Sub New()
            Controls.Add(Watermark)
        End Sub

        Public Property WatermarkText As String
            Get
                Return Watermark.Text
            End Get
            Set(value As String)
                Watermark.Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Watermark.Visible = (Text = "")
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If PreventEnterBeep And e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Private Sub Watermark_Click(sender As Object, e As EventArgs) Handles Watermark.Click
            Focus()
        End Sub
    End Class

    ''' <summary>A bar with an image, a message written with &lt;b&gt; markup, and an optional options button.</summary>
    Public Class WarningBox
        Inherits System.Windows.Forms.Panel

        Private ReadOnly Picture As New PictureBox With {.Dock = DockStyle.Left, .Width = 24, .SizeMode = PictureBoxSizeMode.CenterImage}
        Private ReadOnly Message As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        Private WithEvents OptionsButton As New Button With {.Dock = DockStyle.Right, .Text = "Options...", .Width = 80}

        Public Event OptionsClick As EventHandler

        Public Sub New()
            BackColor = Color.LightYellow
            Controls.Add(Message)
            Controls.Add(OptionsButton)
            Controls.Add(Picture)
        End Sub

        Public Property Image As Image
            Get
                Return Picture.Image
            End Get
            Set(value As Image)
                Picture.Image = value
            End Set
        End Property

        Public Property OptionsButtonVisible As Boolean
            Get
                Return OptionsButton.Visible
            End Get
            Set(value As Boolean)
                OptionsButton.Visible = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                ' Markup tags are only stripped here, so words that DotNetBar renders bold appear
                ' as plain text.
                Message.Text = System.Text.RegularExpressions.Regex.Replace(value, "<[^>]*>", "")
            End Set
        End Property

        Private Sub OptionsButton_Click(sender As Object, e As EventArgs) Handles OptionsButton.Click
            RaiseEvent OptionsClick(Me, e)
        End Sub
    End Class

End Namespace
