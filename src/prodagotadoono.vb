Public Class prodagotadoono
    Dim conexion As New Conexion

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        Me.Close()
    End Sub

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        Dim set1 As String = "  ProductoCantidad = '" & TextBox1.Text & "'"
        conexion.Actualizar("Productos", set1, "ProductoCod = '" & Me.Label2.Text & "' ")
        conexion.conexion.Close()
        MessageBox.Show("La cantidad del producto fue modificada actualize la pagina para mostrar los cambios")
        Me.Close()
    End Sub
End Class
