''' <summary>
''' Sets one product's stock: the accept button writes TextBox1's text into ProductoCantidad of the
''' Productos row whose ProductoCod is Label2's text, then closes, and nothing is refreshed.
''' </summary>
Public Class prodagotadoono
    Dim conexion As New Conexion

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        Me.Close()
    End Sub

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        conexion.conexion.Open()
        Dim cmd As New SqlClient.SqlCommand("UPDATE Productos SET ProductoCantidad = @cantidad WHERE ProductoCod = @codigo", conexion.conexion)
        cmd.Parameters.AddWithValue("@cantidad", TextBox1.Text)
        cmd.Parameters.AddWithValue("@codigo", Me.Label2.Text)
        cmd.ExecuteNonQuery()
        conexion.conexion.Close()
        MessageBox.Show("La cantidad del producto fue modificada actualize la pagina para mostrar los cambios")
        Me.Close()
    End Sub
End Class
