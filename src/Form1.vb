Imports System.Net
Imports Domain

''' <summary>
''' The main window. Sesion fills the company's RUC, name and branch and shows it; closing it logs
''' out, because Sesion shows the login again when it closes.
''' </summary>
Public Class Form1

    ''' <summary>Set while the form in the content area has unsaved changes (Formularios asks first).</summary>
    Public IsModified As Boolean

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = UserModel.UsuarioNombre
        Label4.Text = UserModel.UsuarioId
        Label11.Text = My.Computer.Name
        ivalbl.Text = CStr(CDbl(Sesion.ivaempresa) / 100)
        lblivasubido.Text = CStr(1 + CDbl(Sesion.ivaempresa) / 100)
        leerserial()
        internetco()
        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub

    ''' <summary>Label12 holds the company's SERIAL.clave_gen: "ok" or "DEMO".</summary>
    Private Sub leerserial()
        Dim conexion As New Conexion
        If conexion.consultatext("SELECT TOP 1 clave_gen FROM SERIAL ORDER BY id_serial") Then
            Label12.Text = conexion.dr.Item("clave_gen").ToString()
        End If
        conexion.conexion.Close()
    End Sub

    ''' <summary>Checks that the SRI reception service in the program's settings answers.</summary>
    Public Sub internetco()
        Try
            Dim req = DirectCast(WebRequest.Create(My.Settings.SriRecepcion), HttpWebRequest)
            req.Timeout = 5000
            req.GetResponse().Close()
            Label18.Text = "Computadora conectada."
        Catch ex As Exception
            Label18.Text = "Computadora no conectada."
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        internetco()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        leerserial()
    End Sub

    Private formulario As New Formularios

    ''' <summary>Opens the sales and purchase screen (a new one unless given) for the document type of that radio button.</summary>
    Private Sub AbrirDocumento(tipo As RadioButton, Optional documento As Crearfac = Nothing)
        tipo.Checked = True
        RadioButton4.Checked = False
        formulario.OpenChildForm(If(documento, New Crearfac))
    End Sub

    Private Sub FacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturaToolStripMenuItem.Click
        AbrirDocumento(RadioButton5)
    End Sub

    Private Sub NotaVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotaVentaToolStripMenuItem.Click
        AbrirDocumento(RadioButton2)
    End Sub

    Private Sub CompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompraToolStripMenuItem.Click
        AbrirDocumento(RadioButton6)
    End Sub

    Private Sub NotaDebitoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotaDebitoToolStripMenuItem.Click
        AbrirDocumento(RadioButton8)
    End Sub

    Private Sub NotaCreditoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotaCreditoToolStripMenuItem.Click
        AbrirDocumento(RadioButton9)
    End Sub

    ''' <summary>
    ''' Loads the nota de venta of the number the user gives (Label33 its id, Label34 above zero keeps
    ''' it editable) to save it as a sale invoice.
    ''' </summary>
    Private Sub NotaVentaAFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotaVentaAFacturaToolStripMenuItem.Click
        Dim numero = InputBox("Número de la nota:", "Nota de venta a factura", "001-001-")
        If numero.Trim() = "" Then Return
        Dim conexion As New Conexion
        conexion.conexion.Open()
        Dim cmd As New SqlClient.SqlCommand("SELECT ComprobantevId FROM ComprobanteNota WHERE ComprobantevNumero = @numero", conexion.conexion)
        cmd.Parameters.AddWithValue("@numero", numero.Trim())
        Dim id As String = Convert.ToString(cmd.ExecuteScalar())
        conexion.conexion.Close()
        If id = "" Then
            MessageBox.Show("No existe la nota de venta.")
            Return
        End If
        Dim factura As New Crearfac
        factura.Label33.Text = id
        factura.Label34.Text = "1"
        AbrirDocumento(RadioButton10, factura)
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesToolStripMenuItem.Click
        RadioButton4.Checked = False
        formulario.OpenChildForm(New Panel_cliente)
    End Sub

    Private Sub ProveedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProveedoresToolStripMenuItem.Click
        RadioButton4.Checked = True
        formulario.OpenChildForm(New Panel_cliente)
    End Sub

    ''' <summary>The client or supplier form (Crea_Clientes) follows the panel's mode.</summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then RadioButton7.Checked = True Else RadioButton3.Checked = True
    End Sub

    ''' <summary>Warehouses and units keep the main window disabled while they are open, so they get their own window.</summary>
    Private Sub BodegasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BodegasToolStripMenuItem.Click
        Dim bodegas As New Crea_bodega
        bodegas.Show()
    End Sub

    Private Sub UnidadesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnidadesToolStripMenuItem.Click
        Dim unidades As New Crea_uni_tipo
        unidades.Show()
    End Sub

    Private Sub ProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProductoToolStripMenuItem.Click
        formulario.OpenChildForm(New Crear_Produc)
    End Sub

    ''' <summary>Sets the stock quantity of the product whose code the user gives (prodagotadoono saves it).</summary>
    Private Sub CantidadProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CantidadProductoToolStripMenuItem.Click
        Dim codigo = InputBox("Código del producto:", "Cantidad de producto")
        If codigo.Trim() = "" Then Return
        Dim cantidad As New prodagotadoono
        cantidad.Label2.Text = codigo.Trim()
        cantidad.Show()
    End Sub

    Private Sub BuscarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarClienteToolStripMenuItem.Click
        formulario.OpenChildForm(New bus_cliente)
    End Sub

    Private Sub BuscarReporteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarReporteToolStripMenuItem.Click
        formulario.OpenChildForm(New busqueda_reporte)
    End Sub

    ''' <summary>Prints a saved document again: a nota de venta when that type is chosen, else a sale invoice.</summary>
    Private Sub ReimprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReimprimirToolStripMenuItem.Click
        Dim numero = InputBox("Número del documento:", "Reimprimir", "001-001-")
        If numero.Trim() = "" Then Return
        If Not RadioButton2.Checked Then RadioButton5.Checked = True
        Dim impresion As New visualimpresionfact
        impresion.Label3.Text = numero.Trim()
        impresion.Show()
    End Sub

    Private Sub HerramientasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasToolStripMenuItem.Click
        formulario.OpenChildForm(New Herramientas)
    End Sub

    Private Sub CatalogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CatalogoToolStripMenuItem.Click
        formulario.OpenChildForm(New diseño_factura)
    End Sub

    Private Sub CerrarSesionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CerrarSesionToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
