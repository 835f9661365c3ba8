''' <summary>Shows the program's screens inside the main window's content area.</summary>
Public Class Formularios

    ''' <summary>
    ''' Replaces the form shown in Form1's content area. While Form1.IsModified is set, the user is
    ''' asked first: the current form stays when the answer is no, and a yes clears the flag.
    ''' </summary>
    Public Sub OpenChildForm(childForm As Form)
        Dim actual As Form = TryCast(Form1.PanelContenido.Tag, Form)
        If actual IsNot Nothing AndAlso Not actual.IsDisposed Then
            If Form1.IsModified AndAlso MessageBox.Show("El documento actual tiene cambios sin guardar. ¿Desea cerrarlo?",
                    "Cambios sin guardar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return
            End If
            Form1.IsModified = False
            actual.Close()
        End If
        childForm.TopLevel = False
        childForm.FormBorderStyle = FormBorderStyle.None
        childForm.Dock = DockStyle.Fill
        Form1.PanelContenido.Controls.Add(childForm)
        Form1.PanelContenido.Tag = childForm
        childForm.Show()
        childForm.BringToFront()
    End Sub

End Class
