Imports Domain
Public Class Recupera_clave

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click

        Dim user As New UserModel()
        ' Whatever message recoverPassword returns for the typed entry is shown unchanged in
        ' Label1.
        Dim informacion As String = user.recoverPassword(MetroTextBox1.Text)
        Label1.Text = informacion

    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        ' This form is hidden rather than closed, so it stays loaded.
        Sesion.Show()
        Me.Hide()
    End Sub
End Class
