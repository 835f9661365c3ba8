Namespace My
    Partial Friend Class MyApplication

        ''' <summary>The program starts on the login window.</summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PridaVik.Sesion
        End Sub

    End Class
End Namespace
