' Stand-in for the MetroFramework control library, which no package registry serves here.
' It holds only what PridaVik's designers and code use: a text box with a watermark and a combo
' box, both plain WinForms controls underneath.
Imports System.Drawing
Imports System.Windows.Forms

Namespace MetroFramework

    Public Enum MetroColorStyle
        [Default]
        Blue
    End Enum

    Public Enum MetroThemeStyle
        [Default]
        Light
    End Enum

End Namespace

Namespace MetroFramework.Controls

    ''' <summary>The small button a MetroTextBox can show at its right edge.</summary>
    Public Class MetroTextButton
        Inherits Button

        Public Property Style As MetroColorStyle
        Public Property Theme As MetroThemeStyle
        Public Property UseSelectable As Boolean
    End Class

    ''' <summary>A TextBox that shows its WaterMark in grey while it is empty.</summary>
    Public Class MetroTextBox
        Inherits TextBox

        Private ReadOnly marca As New Label With {.AutoSize = False, .Dock = DockStyle.Fill, .Cursor = Cursors.IBeam}

        Public ReadOnly Property CustomButton As New MetroTextButton
        Public Property UseSelectable As Boolean
        Public Property PromptText As String

        Public Sub New()
            marca.ForeColor = Color.Gray
            AddHandler marca.Click, Sub() Focus()
            Controls.Add(marca)
        End Sub

        Public Property WaterMark As String
            Get
                Return marca.Text
            End Get
            Set(value As String)
                marca.Text = value
            End Set
        End Property

        Public Property WaterMarkColor As Color
            Get
                Return marca.ForeColor
            End Get
            Set(value As Color)
                marca.ForeColor = value
            End Set
        End Property

        Public Property WaterMarkFont As Font
            Get
                Return marca.Font
            End Get
            Set(value As Font)
                marca.Font = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If marca IsNot Nothing Then marca.Visible = (Text = "")
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            ' TextBox's own constructor sets the colour before this class's fields exist.
            If marca IsNot Nothing Then marca.BackColor = BackColor
            MyBase.OnBackColorChanged(e)
        End Sub
    End Class

    Public Class MetroComboBox
        Inherits ComboBox

        Public Property UseSelectable As Boolean
    End Class

End Namespace
