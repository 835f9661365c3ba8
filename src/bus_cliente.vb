''' <summary>
''' Handles the form's load event and the IconButton2 click with empty bodies.
''' </summary>
Public Class bus_cliente
    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click

    End Sub

    Private Sub bus_cliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
