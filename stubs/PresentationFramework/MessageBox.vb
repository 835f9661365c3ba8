' Stand-in for WPF's System.Windows.MessageBox (PresentationFramework), which does not run on Mono.
' PridaVik calls only MessageBox.Show(text); it hands on to the WinForms message box.
Namespace System.Windows

    Public NotInheritable Class MessageBox

        Private Sub New()
        End Sub

        Public Shared Function Show(messageBoxText As String) As Global.System.Windows.Forms.DialogResult
            Return Global.System.Windows.Forms.MessageBox.Show(messageBoxText)
        End Function

    End Class

End Namespace
