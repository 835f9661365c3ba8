Imports System.Data.SqlClient

''' <summary>
''' Creates a client, or edits the one whose ClienteId Panel_cliente leaves in Label24. Suppliers
''' (table proveedores) when Form1.RadioButton7 is checked, clients otherwise.
''' </summary>
Public Class Crea_Clientes
    ''' <summary>
    ''' Load and save share this one Conexion; each handler opens its connection and closes it in
    ''' Finally.
    ''' </summary>
    Dim conexion As New Conexion

    Private ReadOnly Property Tabla As String
        Get
            ' The table name comes from a fixed pair, so the joined SQL only ever names
            ' proveedores or Clientes, both read with the same Cliente* columns.
            Return If(Form1.RadioButton7.Checked, "proveedores", "Clientes")
        End Get
    End Property

    Private Sub Crea_Clientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label23.Text = If(Form1.RadioButton7.Checked, "Proveedor", "Cliente")
        ' Empty Label24 means a new record: nothing is loaded, and the save runs an INSERT.
        If Label24.Text = "" Then Return
        conexion.conexion.Open()
        Try
            ' Only the first row is read; if no row matches, the boxes stay blank while the save
            ' still runs the UPDATE.
            Dim cmd As New SqlCommand("SELECT * FROM " & Tabla & " WHERE ClienteId = @ClienteId", conexion.conexion)
            cmd.Parameters.AddWithValue("@ClienteId", Label24.Text)
            Dim lector As SqlDataReader = cmd.ExecuteReader()
            If lector.Read() Then
                TextBox1.Text = lector("ClienteCiruc").ToString()
                TextBox2.Text = lector("ClienteNombre").ToString()
                TextBox3.Text = lector("ClienteDireccion").ToString()
                TextBox4.Text = lector("ClienteEmail").ToString()
                TextBox5.Text = lector("ClienteTelefono").ToString()
                TextBox6.Text = lector("ClienteCodigo").ToString()
            End If
        Finally
            conexion.conexion.Close()
        End Try
    End Sub

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        ' Or evaluates both sides; the ID or RUC and the name are the only required fields.
        If TextBox1.Text.Trim() = "" Or TextBox2.Text.Trim() = "" Then
            MessageBox.Show("Ingrese la cédula o RUC y el nombre.")
            Return
        End If
        Dim sql As String
        If Label24.Text = "" Then
            ' New rows get ClienteEstado 'act', while updates leave the stored state unchanged.
            sql = "INSERT INTO " & Tabla & " (ClienteCiruc, ClienteNombre, ClienteDireccion, ClienteEmail, ClienteTelefono, ClienteCodigo, ClienteEstado)
VALUES (@ClienteCiruc, @ClienteNombre, @ClienteDireccion, @ClienteEmail, @ClienteTelefono, @ClienteCodigo, 'act')"
        Else
            sql = "UPDATE " & Tabla & " SET ClienteCiruc = @ClienteCiruc, ClienteNombre = @ClienteNombre, ClienteDireccion = @ClienteDireccion,
ClienteEmail = @ClienteEmail, ClienteTelefono = @ClienteTelefono, ClienteCodigo = @ClienteCodigo WHERE ClienteId = @ClienteId"
        End If
        conexion.conexion.Open()
        Try
            Dim cmd As New SqlCommand(sql, conexion.conexion)
            cmd.Parameters.AddWithValue("@ClienteCiruc", TextBox1.Text.Trim())
            cmd.Parameters.AddWithValue("@ClienteNombre", TextBox2.Text.Trim())
            cmd.Parameters.AddWithValue("@ClienteDireccion", TextBox3.Text.Trim())
            cmd.Parameters.AddWithValue("@ClienteEmail", TextBox4.Text.Trim())
            cmd.Parameters.AddWithValue("@ClienteTelefono", TextBox5.Text.Trim())
            cmd.Parameters.AddWithValue("@ClienteCodigo", TextBox6.Text.Trim())
            ' @ClienteId is added for both statements, even though the INSERT does not reference
            ' it.
            cmd.Parameters.AddWithValue("@ClienteId", Label24.Text)
            cmd.ExecuteNonQuery()
        Finally
            conexion.conexion.Close()
        End Try
        ' The message reads "Cliente guardado" or "Proveedor guardado" from Label23; if the save
        ' throws, Finally still closes the connection, but this message and the form close are
        ' skipped.
        MessageBox.Show(Label23.Text & " guardado")
        Me.Close()
    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        ' Closes the form without saving.
        Me.Close()
    End Sub

End Class
