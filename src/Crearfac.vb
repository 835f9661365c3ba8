Imports System.Math
Imports System.Xml.XPath
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Crearfac
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so the form's own handles are released even if
        ' disposing the component container throws.
        Try
            ' components stays Nothing when the designer created no container-based components
            ' such as timers or tooltips, so the check is needed before disposing it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label36 As Label
    Friend WithEvents IconButton7 As FontAwesome.Sharp.IconButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents IconPictureBox1 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox2 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox3 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox4 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents IconButton4 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconPictureBox5 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label26 As Label
    Friend WithEvents mensajerepetido As Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Field initializers run at the start of New, before InitializeComponent, so these objects
    ''' already exist when the designer code and any handlers fired during setup run.
    ''' </summary>
    Dim conexion As New Conexion
    ''' <summary>
    ''' A second, separate Conexion instance; each field holds its own object rather than sharing
    ''' one.
    ''' </summary>
    Dim conexion2 As New Conexion
    ''' <summary>
    ''' One instance per receipt width or page size, each created with the form whether or not that
    ''' size is ever printed.
    ''' </summary>
    Dim pdf58 As New PDF58mm
    Dim pdf80 As New PDF80mm
    Dim pdfA4 As New PDFA4
    Dim formulario As New Formularios
    ''' <summary>
    ''' Starts empty; it only offers suggestions once entries are added and it is assigned to a text
    ''' box.
    ''' </summary>
    Dim DataCollection As New AutoCompleteStringCollection
    Dim verifica As New Verificaciruc
    ''' <summary>
    ''' Starts as Nothing; code reading it must handle that until it is assigned.
    ''' </summary>
    Private Idempresac As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Saves the document of the type chosen on Form1, prints it as MetroComboBox3 says and shows
    ''' the next number. A document needs a client and at least one product row.
    ''' </summary>
    Private Sub IconButton7_Click(sender As Object, e As EventArgs) Handles IconButton7.Click
        If TextBox1.Text.Trim() = "" Then
            MessageBox.Show("Ingrese la cédula o RUC del cliente.")
            Return
        End If
        If Not DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) Not r.IsNewRow AndAlso Convert.ToString(r.Cells(0).Value) <> "") Then
            MessageBox.Show("Ingrese al menos un producto.")
            Return
        End If
        ' The cell being typed is committed first. The guardado subs read every grid row, so the
        ' blank new row is left out while they run.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.AllowUserToAddRows = False
        Dim secuencia As String = ""
        If Form1.RadioButton5.Checked OrElse Form1.RadioButton10.Checked Then
            guardadofac1("ComprobanteVenta")
            guardadofact2("DetalleVenta")
            ' A nota de venta turned into an invoice (RadioButton10) took its stock when it was saved.
            If Form1.RadioButton5.Checked Then restainventario()
            secuencia = "Secuencials"
        ElseIf Form1.RadioButton2.Checked Then
            guardadofac1("ComprobanteNota")
            guardadofact2("DetalleNota")
            restainventario()
            secuencia = "Secuencials2"
        ElseIf Form1.RadioButton8.Checked Then
            guardadofac1("ComprobanteNotaDebito")
            guardadofact2("DetalleDebito")
            secuencia = "Secuencials4"
        ElseIf Form1.RadioButton9.Checked Then
            guardadofac1("ComprobanteNotaCredito")
            guardadofact2("DetalleCredito")
            secuencia = "Secuencials5"
        ElseIf Form1.RadioButton6.Checked Then
            ' The products must exist before the detail looks up their ids.
            guardadocom1("ComprobanteCompras")
            guardadocom2()
            guardadofact2("DetalleCompra")
            secuencia = "Secuencials3"
        End If
        DataGridView1.AllowUserToAddRows = True
        serial(secuencia)
        If Form1.RadioButton5.Checked OrElse Form1.RadioButton2.Checked Then impresionfac()
        If (Form1.RadioButton5.Checked OrElse Form1.RadioButton10.Checked) AndAlso CheckBox2.Checked Then
            enviarsri()
        End If
        Form1.IsModified = False
        Dim serie As New Compruebaserie
        serie.correlativo(Label16, "SecuencialNumero", secuencia, Form1.Label17.Text, Idempresac)
    End Sub

    ''' <summary>
    ''' Sends the saved sale invoice to the SRI: access key, signed XML, reception, authorization and
    ''' RIDE, then mails both to the client when CheckBox3 is ticked.
    ''' </summary>
    Private Sub enviarsri()
        Dim sri As New ejecucionSRI
        conexion.conexion.Open()
        Try
            sri.idsri = CInt(consultarvalor("SELECT ComprobantevId FROM ComprobanteVenta WHERE ComprobantevNumero = @numero", "@numero", Label16.Text))
        Finally
            conexion.conexion.Close()
        End Try
        sri.calculomod11("2")
        ' No XML (a buyer identification of another length) sends nothing.
        If sri.GetXmlFactura() Is Nothing Then Return
        sri.autorizacion()
        sri.autorizaono()
        sri.generapdf()
        If CheckBox3.Checked Then sri.enviapdf(sri.idsri.ToString())
    End Sub

    ''' <summary>The Eliminar column removes its row, and the totals follow.</summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex >= 0 AndAlso DataGridView1.Columns(e.ColumnIndex).Name = "Eliminar" AndAlso Not DataGridView1.Rows(e.RowIndex).IsNewRow Then
            DataGridView1.Rows.RemoveAt(e.RowIndex)
            Form1.IsModified = True
            calculo()
        End If
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
    End Sub

    ''' <summary>A product code entered twice is pointed out: the save keeps one line per product.</summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If e.ColumnIndex <> 0 OrElse e.RowIndex < 0 Then Return
        Dim codigo = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(0).Value)
        If codigo <> "" AndAlso DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Convert.ToString(r.Cells(0).Value) = codigo) > 1 Then
            mensajerepetido.Visible = True
            Timer1.Start()
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        mensajerepetido.Visible = False
        Timer1.Stop()
    End Sub

    ''' <summary>Keeps the SRI option as the connection allows, as Load leaves it.</summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Form1.internetco()
        If Form1.Label18.Text = "Computadora no conectada." Then
            CheckBox2.Checked = False
            CheckBox2.Enabled = False
            Label35.Visible = True
        End If
    End Sub

    ''' <summary>The mail carries the SRI documents, so it goes only with the SRI sending.</summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If Not CheckBox2.Checked Then CheckBox3.Checked = False
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then CheckBox2.Checked = True
    End Sub

    ''' <summary>With the box ticked the CI/RUC is taken without checking it.</summary>
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        TextBox1.Focus()
    End Sub

    Private Sub MetroComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroComboBox3.SelectedIndexChanged
        CheckBox1.Enabled = MetroComboBox3.Text <> "No imprimir"
    End Sub

    ''' <summary>Enter in the CI/RUC box fills the client, as leaving the box does.</summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            TextBox1_Leave(sender, e)
            TextBox1_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>Unless CheckBox4 is ticked, the CI/RUC is checked before it is used.</summary>
    Private Sub TextBox1_Leave(sender As Object, e As EventArgs) Handles TextBox1.Leave
        If CheckBox4.Checked OrElse TextBox1.Text.Trim() = "" Then Return
        If Verificaciruc.VerificaIdentificacion(TextBox1.Text) = "Cédula no válida" Then
            MessageBox.Show("Cédula o RUC no válido. Si desea continuar marque el check que se muestra a la derecha del casillero de CI/RUC")
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Form1.IsModified = True
    End Sub

    ''' <summary>The telephone takes digits only.</summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar))
    End Sub

End Class

