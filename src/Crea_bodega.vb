' Maintains the warehouse rows of the bodega table through a grid and four text boxes, and keeps
' Form1 disabled until the close button re-enables it. New and edit set Label10 to "id" or to the
' selected row's id, and save reads that label to choose between update and insert. CARGA1 reloads
' the grid after each save and each delete. Delete works in two clicks: the first shows the
' destination combo, and the second moves the products to that warehouse and then removes the row.
' Each database call is followed by closing conexion.conexion.
Imports MetroFramework
Imports System.Windows

Public Class Crea_bodega

    ''' <summary>
    ''' One Conexion instance is shared by every handler, and its connection is closed after each
    ''' use.
    ''' </summary>
    Dim conexion As New Conexion
    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        Form1.Enabled = True
        Me.Close()
    End Sub

    Private Sub Crea_bodega_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form1 stays disabled while this window is open, and only IconButton1 enables it again.
        Form1.Enabled = False
        CARGA1()
        ' The combo lists warehouse names, which the delete handler uses to pick the destination
        ' warehouse.
        conexion.consultacombo("SELECT Nombre_bodega FROM bodega", ComboBox1, "Nombre_bodega")
        conexion.conexion.Close()
    End Sub

    Private Sub IconButton8_Click(sender As Object, e As EventArgs) Handles IconButton8.Click
        ' Setting Label10 to "id" makes Val return 0, so the next save inserts a new row.
        Label10.Text = "id"
        MetroTextBox1.Enabled = True
        MetroTextBox2.Enabled = True
        MetroTextBox3.Enabled = True
        MetroTextBox4.Enabled = True
        MetroTextBox1.Clear()
        MetroTextBox2.Clear()
        MetroTextBox3.Clear()
        MetroTextBox4.Clear()
    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click


    End Sub

    Private Sub IconButton5_Click(sender As Object, e As EventArgs) Handles IconButton5.Click

        ' In VB an empty Text equals Nothing, so blank code, name or address fields stop the save;
        ' the phone may stay blank.
        If MetroTextBox1.Text = Nothing Or MetroTextBox2.Text = Nothing Or MetroTextBox4.Text = Nothing Then
            MessageBox.Show("Ingreso los campos requeridos")
            Return
        End If

        Dim consulta As String
        ' Label10 holds the bodega_id loaded by the edit button and reads "id" (Val gives 0) for a
        ' new record, so IF EXISTS decides between UPDATE and INSERT.
        consulta = "IF EXISTS (SELECT * FROM bodega where bodega_id = " & Val(Label10.Text) & ")
BEGIN
UPDATE bodega
SET codigo_bodega = '" & MetroTextBox1.Text.Replace("'", "''") & "', Nombre_bodega = '" & MetroTextBox2.Text.Replace("'", "''") & "', direccion = '" & MetroTextBox4.Text.Replace("'", "''") & "' , telefono = '" & MetroTextBox3.Text.Replace("'", "''") & "'
WHERE bodega_id = " & Val(Label10.Text) & "
END
ELSE
insert into bodega(codigo_bodega, Nombre_bodega, direccion, telefono)
values ('" & MetroTextBox1.Text.Replace("'", "''") & "','" & MetroTextBox2.Text.Replace("'", "''") & "','" & MetroTextBox4.Text.Replace("'", "''") & "','" & MetroTextBox3.Text.Replace("'", "''") & "')
"
        conexion.consultatext(consulta)
        conexion.conexion.Close()

        MetroTextBox1.Clear()
        MetroTextBox2.Clear()
        MetroTextBox3.Clear()
        MetroTextBox4.Clear()
        ' The fields stay locked until new or edit enables them again.
        MetroTextBox1.Enabled = False
        MetroTextBox2.Enabled = False
        MetroTextBox3.Enabled = False
        MetroTextBox4.Enabled = False
        CARGA1()
    End Sub
    Public Sub CARGA1()
        conexion.consulta("select * from bodega")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()
        Form1.Enabled = False
        ' Column 0 holds bodega_id, which is hidden but still read by the edit and delete
        ' handlers.
        DataGridView1.Columns(0).Visible = False
    End Sub

    Private Sub IconButton7_Click(sender As Object, e As EventArgs) Handles IconButton7.Click


        ' Needs a selected grid row; CurrentRow is Nothing on an empty grid. MetroTextBox4 is the
        ' address (cell 3) and MetroTextBox3 the phone (cell 4).
        If DataGridView1.CurrentRow Is Nothing Then Return
        Label10.Text = DataGridView1.CurrentRow.Cells(0).Value.ToString
        MetroTextBox1.Text = DataGridView1.CurrentRow.Cells(1).Value.ToString
        MetroTextBox2.Text = DataGridView1.CurrentRow.Cells(2).Value.ToString
        MetroTextBox4.Text = DataGridView1.CurrentRow.Cells(3).Value.ToString
        MetroTextBox3.Text = DataGridView1.CurrentRow.Cells(4).Value.ToString
        MetroTextBox1.Enabled = True
        MetroTextBox2.Enabled = True
        MetroTextBox3.Enabled = True
        MetroTextBox4.Enabled = True

    End Sub

    Private Sub IconButton6_Click(sender As Object, e As EventArgs) Handles IconButton6.Click
        ' On the first click the label and combo are hidden, so they are shown and the handler
        ' returns; the second click continues.
        If Label6.Visible = False Or ComboBox1.Visible = False Then
            MessageBox.Show("Seleccione una bodega")
            Label6.Visible = True
            ComboBox1.Visible = True
            Return
        End If
        Dim msg, style, title, response As Object
        msg = "Al eliminar una bodega los productos pasaran a otra Bodega que seleccione"
        ' The dialog shows Yes and No with a critical icon, and No is the default button.
        style = vbYesNo + vbCritical + vbDefaultButton2
        title = "Eliminacion de Bodega"

        If DataGridView1.CurrentRow Is Nothing Then Return
        response = MsgBox(msg, style, title)
        If response = vbYes Then

            Dim bodegaId As String
            ' The products move to the chosen warehouse before the old one is deleted, so no
            ' product is left pointing at a deleted warehouse.
            bodegaId = DataGridView1.CurrentRow.Cells(0).Value.ToString

            conexion.consultatext("SELECT bodega_id FROM bodega where Nombre_bodega = '" & ComboBox1.Text.Replace("'", "''") & "'")

            Dim bodegaDestino As String

            ' The destination id is read from conexion.dr after the lookup, so this relies on
            ' consultatext leaving that reader on the matching row.
            bodegaDestino = conexion.dr.Item("bodega_id").ToString
            conexion.conexion.Close()

            ' Products are moved first, so they never reference a warehouse that has already been
            ' deleted.
            conexion.Actualizar("Productos", "bodega_id = " & bodegaDestino, "bodega_id = " & bodegaId)

            If conexion.eliminar("bodega", "bodega_id= '" & bodegaId.Replace("'", "''") & "' ") Then
                MessageBox.Show("Bodega eliminada exitosamente")
                conexion.conexion.Close()
            Else
                MessageBox.Show("error al eliminar")
            End If
            conexion.conexion.Close()
            ' The grid is reloaded whether or not the delete succeeded.
            CARGA1()

        ElseIf response = vbNo Then


        End If
    End Sub
End Class
