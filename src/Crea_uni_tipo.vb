''' <summary>
''' Maintains the comp_ven_producto table of unit codes and descriptions through a grid and two text
''' boxes. CARGA1 queries the whole table, binds it to the grid and resets the inputs, and the
''' insert and delete handlers call it afterwards to refresh. While this form is open Form1 is
''' disabled, and IconButton1 re-enables it before closing.
''' </summary>
Public Class Crea_uni_tipo
    Dim conexion As New Conexion
    Private Sub Crea_uni_tipo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call CARGA1()
    End Sub
    Public Sub CARGA1()
        conexion.consulta("select * from comp_ven_producto")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()
        ' Runs on every refresh as well, so Form1 stays disabled for as long as this form is open.
        Form1.Enabled = False
        Me.MetroTextBox1.Text = "-----"
        Me.MetroTextBox2.Text = "-----"
        ' Column 0 is the id that the delete handler reads from the current row, so it is hidden
        ' but kept in the grid.
        Me.DataGridView1.Columns(0).Visible = False
        Me.DataGridView1.Columns(1).Width = 150
        Me.DataGridView1.Columns(2).Width = 300
        DataGridView1.Columns(1).HeaderText = "CODIGO"
        DataGridView1.Columns(2).HeaderText = "DESCRIPCION"
        DataGridView1.AllowUserToAddRows = False
    End Sub

    Private Sub IconButton1_Click_1(sender As Object, e As EventArgs) Handles IconButton1.Click
        Form1.Enabled = True
        Me.Close()
    End Sub

    Private Sub IconButton8_Click(sender As Object, e As EventArgs) Handles IconButton8.Click
        Me.MetroTextBox1.Enabled = True
        Me.MetroTextBox2.Enabled = True
        ' The boxes start as "-----" after each reload, so they are emptied here for a new entry.
        MetroTextBox1.Clear()
        MetroTextBox2.Clear()
    End Sub

    Private Sub IconButton5_Click(sender As Object, e As EventArgs) Handles IconButton5.Click
        Dim inserta_prod_comp_ven = "insert into comp_ven_producto " & vbCrLf &
        "        (unidad_comp_vent_cod, detalle_comp_vent) " & vbCrLf &
        "        values ('" & Me.MetroTextBox1.Text.Replace("'", "''") & "','" & Me.MetroTextBox2.Text.Replace("'", "''") & "')"

        conexion.insertar(inserta_prod_comp_ven)
        conexion.conexion.Close()
        Call CARGA1()
    End Sub

    Private Sub IconButton6_Click(sender As Object, e As EventArgs) Handles IconButton6.Click
        ' With AllowUserToAddRows off, an empty grid has no current row, so nothing is deleted.
        If DataGridView1.CurrentRow Is Nothing Then Return
        Dim idSeleccionado = DataGridView1.CurrentRow.Cells(0).Value.ToString
        ' The Boolean from eliminar picks the message, and the grid is reloaded only on success.
        If conexion.eliminar("comp_ven_producto", "comp_ven_id= '" & idSeleccionado.Replace("'", "''") & "' ") Then
            System.Windows.Forms.MessageBox.Show("Unidad de medida eliminado correctamente")
            conexion.conexion.Close()
            Call CARGA1()
        Else
            System.Windows.Forms.MessageBox.Show("error al eliminar")
        End If
        conexion.conexion.Close()
    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
