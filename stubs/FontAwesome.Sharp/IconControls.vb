' Stand-in for the FontAwesome.Sharp control library, which no package registry serves here.
' It holds only what PridaVik's designers set: a button and a picture box that keep the icon
' properties. No icon font is drawn; the controls behave as the WinForms controls they derive from,
' except that a button without text shows its icon's name, so icon-only buttons can be told apart.
Imports System.Drawing
Imports System.Windows.Forms

Namespace FontAwesome.Sharp

    Public Enum IconChar
        None
        Edit
        File
        PlusSquare
        Print
        Question
        Reply
        Save
        Share
        SignOutAlt
        Times
        TrashAlt
        UserEdit
        UserPlus
        UserSlash
        UserTie
        UserTimes
    End Enum

    Public Enum IconFont
        Auto
    End Enum

    Public Class IconButton
        Inherits Button

        Public Property IconChar As IconChar
        Public Property IconFont As IconFont
        Public Property IconColor As Color = Color.Black
        Public Property IconSize As Integer = 48

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Text = "" Then
                TextRenderer.DrawText(e.Graphics, IconChar.ToString(), Font, ClientRectangle, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            End If
        End Sub
    End Class

    Public Class IconPictureBox
        Inherits PictureBox

        Public Property IconChar As IconChar
        Public Property IconFont As IconFont
        Public Property IconColor As Color = SystemColors.ControlText
        Public Property IconSize As Integer = 32
    End Class

End Namespace
