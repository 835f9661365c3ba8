''' <summary>
''' Shows either the client or the supplier table in a grid, depending on Form1.RadioButton4, and
''' lets the user search it, open Crea_Clientes to create or edit an entry, or set an entry's
''' ClienteEstado to 'ina' or 'eli'. Data comes from Conexion.consulta, which fills conexion.dv;
''' that view becomes the grid's source and is also what the search box filters, so every reload
''' replaces the view being filtered. On load the status combo is set first, then the list is
''' loaded, and only then does cargaparam restyle the generated columns. Suppliers are always loaded
''' without a status filter.
''' </summary>
Public Class Panel_cliente
    Dim conexion As New Conexion
    Dim formulario As New Formularios

    ''' <summary>The table of the list on show: suppliers when Form1.RadioButton4 is checked, clients otherwise.</summary>
    Private ReadOnly Property Tabla As String
        Get
            Return If(Form1.RadioButton4.Checked, "proveedores", "Clientes")
        End Get
    End Property
    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        ' Both branches open a new Crea_Clientes. This panel closes as well only when a form named
        ' "Crearfac" is open.
        Dim documento As Form = Application.OpenForms("Crearfac")
        If documento Is Nothing Then
            formulario.OpenChildForm(New Crea_Clientes)
        Else
            formulario.OpenChildForm(New Crea_Clientes)
            Me.Close()


        End If
    End Sub

    Private Sub Panel_cliente_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so this needs a data source already bound. Position
    ''' follows the select list: 0 ClienteId, 1 ClienteCiruc, 2 ClienteNombre, 3 ClienteDireccion, 4
    ''' ClienteEmail, 5 ClienteTelefono. Hiding 0 and 5 hides the id and the telephone.
    ''' </summary>
    Public Sub cargaparam()

        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns(1).HeaderText = "CEDULA"

        DataGridView1.Columns(2).HeaderText = "NOMBRE / APELLIDOS"
        DataGridView1.Columns(3).HeaderText = "DIRECCION"
        DataGridView1.Columns(4).HeaderText = "CELULAR"
        DataGridView1.Columns(4).HeaderText = "CORREO"

        DataGridView1.Columns(2).Width = 330
        DataGridView1.Columns(3).Width = 250
        DataGridView1.Columns(4).Width = 180
        DataGridView1.AllowUserToAddRows = False
    End Sub

    Private Sub Panel_cliente_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This is set before loading so that cargacli picks the active-clients filter on first
        ' show.
        Me.MetroComboBox1.Text = "Clientes activos"

        If Form1.RadioButton4.Checked Then
            cargaproo()
        ElseIf Form1.RadioButton4.Checked = False Then
            cargacli()
        End If
        cargaparam()


    End Sub

    Public Sub cargacli()

        Dim filtro As String = ""
        If MetroComboBox1.Text = "Clientes activos" Then
            filtro = " WHERE ClienteEstado = 'act' or ClienteEstado IS NULL "
            IconButton4.Visible = False
        ElseIf MetroComboBox1.Text = "Clientes Inactivos" Then
            filtro = " WHERE ClienteEstado = 'ina' "
            IconButton4.Visible = True
        ElseIf MetroComboBox1.Text = "Todos" Then
            filtro = ""
            IconButton4.Visible = True
        End If

        ' The order of this select list fixes the column indices that cargaparam and
        ' CellFormatting rely on.
        conexion.consulta("select ClienteId, ClienteCiruc, ClienteNombre, ClienteDireccion, ClienteEmail, ClienteTelefono, ClienteCodigo, ClienteEstado from Clientes " & filtro & " ORDER BY ClienteNombre ASC")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()
        Me.IconButton1.Text = "Crear Cliente"

    End Sub

    Public Sub cargaproo()
        conexion.consulta("select ClienteId, ClienteCiruc, ClienteNombre, ClienteDireccion, ClienteEmail, ClienteTelefono, ClienteCodigo, ClienteEstado from proveedores ORDER BY ClienteNombre ASC")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()
        Me.IconButton1.Text = "Crear Prov."
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub


    Private Sub MetroTextBox1_TextChanged(sender As Object, e As EventArgs) Handles MetroTextBox1.TextChanged
        ' Apostrophes are doubled so a name such as O'Neil does not break the filter expression.
        ' The search matches name and ClienteCiruc only. Brackets, * and % are taken literally.
        Me.conexion.dv.RowFilter = String.Format("ClienteNombre Like '%{0}%' OR ClienteCiruc Like '%{0}%'", System.Text.RegularExpressions.Regex.Replace(MetroTextBox1.Text, "[\[\]*%]", "[$0]").Replace("'", "''"))
    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        'setear valores en checkbox del panel anteriore principal 
        If Form1.RadioButton4.Checked Then
            ' The Form1 radio buttons are set before the row check, so they change even when no
            ' row is selected and no editor opens.
            Form1.RadioButton7.Checked = True
        Else
            Form1.RadioButton3.Checked = True
        End If

        Dim edicion As New Crea_Clientes
        If Me.DataGridView1.CurrentRow Is Nothing Then Return
        ' The editor receives the row's ClienteId, column 0, through the text of its Label24.
        edicion.Label24.Text = Me.DataGridView1.CurrentRow.Cells(0).Value.ToString()

        formulario.OpenChildForm(edicion)
        Me.Close()
    End Sub

    Private Sub MetroTextBox1_Click(sender As Object, e As EventArgs) Handles MetroTextBox1.Click

    End Sub

    Private Sub IconButton5_Click(sender As Object, e As EventArgs) Handles IconButton5.Click
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Try

            ' Only the first matching test applies. A placeholder or empty email shows "sin
            ' correo", and then no status colour is applied. A null status leaves the row plain.
            ' 'ina' paints the name cell IndianRed. A ClienteCiruc length below 10, or of 11 or
            ' 12, paints it yellow. 'eli' turns red only when that length is 10 or 13 or more. For
            ' example, an 'eli' row with a 7-character ClienteCiruc shows yellow. Any exception is
            ' swallowed.
            If (DataGridView1.Rows(e.RowIndex).Cells(4).Value.ToString() = "correo.generico@empresa.example" Or DataGridView1.Rows(e.RowIndex).Cells(4).Value.ToString() = Nothing) Then
                DataGridView1.Rows(e.RowIndex).Cells(4).Value = "sin correo"
            ElseIf (DataGridView1.Rows(e.RowIndex).Cells("ClienteEstado").Value.ToString() = Nothing) Then

            ElseIf (DataGridView1.Rows(e.RowIndex).Cells("ClienteEstado").Value.ToString() = "ina") Then
                DataGridView1.Item(2, e.RowIndex).Style.BackColor = Color.IndianRed

            ElseIf DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString().Count < 10 Or DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString().Count = 11 Or DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString().Count = 12 Then

                DataGridView1.Item(2, e.RowIndex).Style.BackColor = Color.Yellow

            ElseIf DataGridView1.Rows(e.RowIndex).Cells("ClienteEstado").Value.ToString() = "eli" Then
                DataGridView1.Item(2, e.RowIndex).Style.BackColor = Color.Red

            End If

        Catch ex As Exception

        End Try



        Try
            With DataGridView1
                ' These defaults are reapplied on every formatting event: rows are light blue and
                ' alternating rows are white.
                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.White

            End With
        Catch ex As Exception

        End Try

    End Sub
    Private Sub IconButton3_Click(sender As Object, e As EventArgs) Handles IconButton3.Click
        If DataGridView1.CurrentRow Is Nothing Then Return
        Dim clienteId = DataGridView1.CurrentRow.Cells(0).Value.ToString()

        ' The id text is placed directly into the condition. The grid is not reloaded, so the row
        ' stays visible until the next load.
        conexion.Actualizar(Tabla, "ClienteEstado = 'ina'", "ClienteId = " & clienteId)
        conexion.conexion.Close()
    End Sub

    Private Sub MetroComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroComboBox1.SelectedIndexChanged
        ' For suppliers the combo choice has no effect, because cargaproo applies no status
        ' filter.
        If Form1.RadioButton4.Checked Then
            cargaproo()
        ElseIf Form1.RadioButton4.Checked = False Then
            cargacli()

        End If
    End Sub

    ''' <summary>Eliminar marks the selected client or supplier 'eli', as Retirar marks it 'ina'.</summary>
    Private Sub IconButton4_Click(sender As Object, e As EventArgs) Handles IconButton4.Click
        If DataGridView1.CurrentRow Is Nothing Then Return
        ' This opens the connection itself, so the connection must be closed on entry. The id is
        ' passed as a parameter, and the grid is not reloaded afterwards.
        conexion.conexion.Open()
        Dim cmd As New SqlClient.SqlCommand("UPDATE " & Tabla & " SET ClienteEstado = 'eli' WHERE ClienteId = @ClienteId", conexion.conexion)
        cmd.Parameters.AddWithValue("@ClienteId", DataGridView1.CurrentRow.Cells(0).Value)
        cmd.ExecuteNonQuery()
        conexion.conexion.Close()
    End Sub
End Class
