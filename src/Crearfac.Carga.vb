' Loads the invoice-style document form. On load it resolves the company id, picks the client or
' supplier source, and sets the sequence number and layout for the mode chosen by Form1's radio
' buttons. For an existing document, mostrardatos then fills the header, party and detail rows
' from the database. State is shared through the conexion object, whose reader or data view is
' filled by each query and closed before the next, and through labels: Label33 holds the document
' id, while Label34 and Label36 steer loading and editing. cargasri and the final connectivity
' checks decide whether CheckBox2 stays available, and autocompletar and autocompletar2 build
' product suggestion lists.
Imports System.Net
Imports Domain
Imports System.IO


Partial Public Class Crearfac
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the current user's stored invoice defaults to the form; Load calls it for every mode
    ''' except RadioButton6, reading the Parametros row for the user id in Form1.Label4.
    ''' </summary>
    Public Sub iniciousuarioparametrofactura()
        Dim prec, correo, fac, impri, visu As Integer
        ' Single quotes in the user id are doubled so a value containing ' still closes the SQL
        ' literal where intended.
        conexion.consultatext("SELECT * FROM Parametros where UsuarioId = '" + Replace(Form1.Label4.Text, "'", "''") + "'")

        ' Each code is read as text and converted to Integer on assignment, so these columns must
        ' hold numeric text.
        prec = conexion.dr("precio_factura").ToString
        correo = conexion.dr("eniar_correo").ToString
        fac = conexion.dr("envio_sri").ToString
        impri = conexion.dr("impre_fac").ToString
        visu = conexion.dr("visual_fac").ToString
        ' Closed right after the reads, before the shared conexion is used for another query.
        conexion.conexion.Close()
        ' Codes 1 and 2 both map to Precio 1; a code outside 1–4 leaves the combo's current text
        ' unchanged, and the settings below fall through the same way.
        If prec = 1 Or prec = 2 Then
            MetroComboBox2.Text = "Precio 1"
        ElseIf prec = 3 Then
            MetroComboBox2.Text = "Precio 2"
        ElseIf prec = 4 Then
            MetroComboBox2.Text = "Precio 3"
        End If

        ' CheckBox3 is the mail option: codes 1 and 2 tick it, 3 clears it.
        If correo = 1 Or correo = 2 Then
            CheckBox3.Checked = True
        ElseIf correo = 3 Then
            CheckBox3.Checked = False
        End If

        ' CheckBox2 is the SRI submission option: 1 ticks it, 2 clears it.
        If fac = 1 Then
            CheckBox2.Checked = True
        ElseIf fac = 2 Then
            CheckBox2.Checked = False
        End If

        ' Print format codes 1–4 map to the 58mm, 80mm, A4 and no-print choices.
        If impri = 1 Then
            MetroComboBox3.Text = "Punto Venta 58mm"
        ElseIf impri = 2 Then
            MetroComboBox3.Text = "Punto Venta 80mm"
        ElseIf impri = 3 Then
            MetroComboBox3.Text = "Hoja A4"
        ElseIf impri = 4 Then
            MetroComboBox3.Text = "No imprimir"
        End If

        ' CheckBox1 follows visual_fac: 1 ticks it, 2 clears it.
        If visu = 1 Then
            CheckBox1.Checked = True
        ElseIf visu = 2 Then
            CheckBox1.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Attaches hover help texts to four info icons; called from Crearfac_Load.
    ''' </summary>
    Public Sub mensajesayuda()
        ToolTip1.SetToolTip(IconPictureBox1,
          "Selección de formato a imprimir facturas puede " & vbCrLf &
          "seleccionarlo directamente o configurar el los " & vbCrLf &
          "parámetros del usuario")
        ToolTip1.SetToolTip(IconPictureBox2,
          "Selección de procesos a ejecutar " & vbCrLf &
          "SRI: Envía la factura al registro y no se puede modificar a futuro" & vbCrLf &
          "Correo: Envía al cliente la factura siempre y cuando haya sido proporcionado" & vbCrLf)
        ToolTip1.SetToolTip(IconPictureBox3,
          "Opción usada para adjuntar documentos a la " & vbCrLf &
          "factura ya sea un cheque, deposito, etc.")
        ToolTip1.SetToolTip(IconPictureBox5,
          "Busque la factura a generar " & vbCrLf &
          "la nota de Credito o Debito")

    End Sub

    'servicio sri//
    Public Sub cargasri()
        'REVISA SI EL SRI ESTA EN LINEA
        Dim urln As String = "https://cel.sri.gob.ec/comprobantes-electronicos-ws/RecepcionComprobantesOffline?wsdl"
        Dim req As HttpWebRequest
        Dim rs As HttpWebResponse
        Dim rescode As HttpStatusCode
        Try
            ' Probes the SRI reception service with a plain request to its WSDL; only the status
            ' code matters and the body is never read.
            req = DirectCast(WebRequest.Create(urln), HttpWebRequest)
            rs = DirectCast(req.GetResponse(), HttpWebResponse)
            rescode = rs.StatusCode
            ' The response is closed at once to release the connection; the status was already
            ' copied into rescode.
            rs.Close()

            ' HttpWebRequest raises WebException for error statuses, so this Else only sees
            ' non-error codes other than 200; errors and timeouts go to the Catch instead.
            If rescode = HttpStatusCode.OK Then
                CheckBox2.Checked = True
            Else
                System.Windows.MessageBox.Show(String.Format("{0} Servico del SRI no disponible pero las facturas se guardaran y enviaran cuando esten activos: {1}", rescode, rescode))
                CheckBox2.Checked = False
            End If
        Catch ex As Exception
            ' Any failure, including no network, unticks CheckBox2 without showing a message.
            CheckBox2.Checked = False
        End Try

    End Sub

    ''' <summary>
    ''' Order matters here: Idempresac must be set before any serie.correlativo call, the
    ''' RadioButton6 grid layout must be rebuilt before mostrardatos adds rows, and the connectivity
    ''' checks run last so they override what cargasri set.
    ''' </summary>
    Private Sub Crearfac_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.internetco()
        mensajesayuda()
        DataGridView1.AllowUserToDeleteRows = False
        ' Looks up the company by the RUC shown in Form1.Label5; its EmpresaId scopes the sequence
        ' numbers below.
        conexion.consultatext("SELECT * FROM Empresas where EmpresaRuc = '" & Replace(Form1.Label5.Text, "'", "''") & "'")
        Idempresac = conexion.dr("EmpresaId").ToString
        conexion.conexion.Close()
        TextBox6.Text = Form1.Label1.Text
        Dim serie As New Compruebaserie
        ' RadioButton6 switches the form to the supplier table; the other modes use Clientes and
        ' apply the user's parameters.
        If Form1.RadioButton6.Checked = True Then
            getDataClienteOProveedor(DataCollection, "proveedores")
        Else
            getDataClienteOProveedor(DataCollection, "Clientes")
            iniciousuarioparametrofactura()
        End If
        ' This first chain sets up a new document for each mode: it picks the sequence table
        ' (Secuencials, Secuencials2 to Secuencials5) that fills Label16 and adjusts labels and
        ' visible controls. RadioButton10 also loads its stored note here.
        If Form1.RadioButton10.Checked = True Then
            MetroComboBox1.Text = "Efectivo"
            mostrardatos("ComprobanteNota", "ComprobantevId", "DetalleNota", "Clientes")
            serie.correlativo(Label16, "SecuencialNumero", "Secuencials", Form1.Label17.Text, Idempresac)
            cargasri()
        ElseIf Form1.RadioButton5.Checked = True Then
            MetroComboBox1.Text = "Efectivo"
            serie.correlativo(Label16, "SecuencialNumero", "Secuencials", Form1.Label17.Text, Idempresac)
            Label30.Text = "Codigo cliente"
            MetroTextBox1.WaterMark = "Ejem. JO001D"
            cargasri()
        ElseIf Form1.RadioButton6.Checked = True Then
            DataGridView1.Columns(3).HeaderText = "PRECIO COSTO"
            Label31.Visible = True
            CheckBox2.Visible = False
            CheckBox3.Visible = False
            Label32.Visible = False
            Label19.Text = "Producto lleva IVA"
            ' In supplier mode both combos are repurposed: MetroComboBox2 chooses IVA or no IVA,
            ' and MetroComboBox3 chooses which prices to enter.
            MetroComboBox2.Items.Clear()
            MetroComboBox2.Items.Add("IVA")
            MetroComboBox2.Items.Add("Sin IVA")
            MetroComboBox2.Text = "IVA"
            Label27.Text = "Ingreso de precios"
            MetroComboBox3.Items.Clear()
            MetroComboBox3.Items.Add("Todos")
            MetroComboBox3.Items.Add("Precio 1")
            MetroComboBox3.Items.Add("Precio 2")
            MetroComboBox3.Items.Add("Precio 3")
            MetroComboBox3.Items.Add("Ninguno")
            MetroComboBox3.Text = "Todos"
            MetroComboBox1.Text = "Efectivo"
            CheckBox1.Visible = False
            DataGridView1.Columns(4).HeaderText = "Precio 1"
            DataGridView1.Columns(5).HeaderText = "Precio 2"
            DataGridView1.Columns(5).ReadOnly = False
            DataGridView1.Columns.Add("Precio3", "Precio 3")
            DataGridView1.Columns.Add("TOTAl", "TOTAL")
            serie.correlativo(Label16, "SecuencialNumero", "Secuencials3", Form1.Label17.Text, Idempresac)
            IconButton1.Text = "Buscar o Crear Prov."
            DataGridView1.Columns(1).Width = 350
            If (Me.DataGridView1.Columns.Count > 0) Then
                ' RemoveAt(Count - 3) drops the last column that existed before the two Add calls.
                ' With eight designer columns, adding two gives ten and index 7 is removed,
                ' leaving Precio 3 at 7 and TOTAL at 8, where mostrardatos places the nine values
                ' of a purchase row.
                Me.DataGridView1.Columns.RemoveAt(Me.DataGridView1.Columns.Count - 3)
            End If
        ElseIf (Form1.RadioButton2.Checked = True And Label33.Text = "0") Or (Form1.RadioButton2.Checked = True And Label36.Text = 1) Then
            ' Label33 = "0" means no stored document, and Label36 = 1 also takes this path; SRI
            ' submission is turned off and hidden.
            serie.correlativo(Label16, "SecuencialNumero", "Secuencials2", Form1.Label17.Text, Idempresac)
            MetroTextBox1.WaterMark = "Ejem. JO001D"
            Label30.Text = "Codigo cliente"
            MetroComboBox1.Text = "Efectivo"
            CheckBox2.Checked = False
            CheckBox2.Visible = False
        ElseIf (Form1.RadioButton8.Checked = True And Label33.Text = "0") Then
            serie.correlativo(Label16, "SecuencialNumero", "Secuencials4", Form1.Label17.Text, Idempresac)
            MetroTextBox1.WaterMark = "001-001-000000001"
            IconButton4.Visible = True
            IconPictureBox5.Visible = True
            Label31.Visible = True
            MetroComboBox1.Text = "Efectivo"
        ElseIf (Form1.RadioButton9.Checked = True And Label33.Text = "0") Then
            serie.correlativo(Label16, "SecuencialNumero", "Secuencials5", Form1.Label17.Text, Idempresac)
            MetroTextBox1.WaterMark = "001-001-000000001"
            IconButton4.Visible = True
            IconPictureBox5.Visible = True
            Label31.Visible = True
            MetroComboBox1.Text = "Efectivo"
        End If
        ' This second chain loads an existing document when Label33 or Label34 is above zero.
        ' Label33, Label34 and Label36 are compared with numbers, so they must hold numeric text
        ' or the comparison throws.
        If Form1.RadioButton5.Checked = True And (Label33.Text > 0 Or Label34.Text > 0) Then
            mostrardatos("ComprobanteVenta", "ComprobantevId", "DetalleVenta", "Clientes")
            cargasri()
        ElseIf Form1.RadioButton2.Checked = True And (Label33.Text > 0 Or Label34.Text > 0) And Label36.Text = 0 Then
            mostrardatos("ComprobanteNota", "ComprobantevId", "DetalleNota", "Clientes")
            CheckBox2.Checked = False
            CheckBox2.Visible = False
        ElseIf Form1.RadioButton6.Checked = True And (Label33.Text > 0 Or Label34.Text > 0) Then
            mostrardatos("ComprobanteCompras", "ComprobantecId", "DetalleCompra", "proveedores")
        ElseIf (Form1.RadioButton8.Checked = True) And (Label33.Text > 0 Or Label34.Text > 0) Then
            mostrardatos("ComprobanteNotaDebito", "ComprobantevId", "DetalleDebito", "Clientes")
            Label30.Text = "Codigo cliente"
        ElseIf (Form1.RadioButton9.Checked = True) And (Label33.Text > 0 Or Label34.Text > 0) Then
            mostrardatos("ComprobanteNotaCredito", "ComprobantevId", "DetalleCredito", "Clientes")
            Label30.Text = "Codigo cliente"
        ElseIf Form1.RadioButton5.Checked = True And Label36.Text = 1 Then
            mostrardatos("ComprobanteVenta", "ComprobantevId", "DetalleVenta", "Clientes")
            cargasri()
        ElseIf Form1.RadioButton2.Checked = True And Label36.Text = 1 Then
            mostrardatos("ComprobanteNota", "ComprobantevId", "DetalleNota", "Clientes")
            cargasri()
        End If
        calculo()
        ' These checks come after cargasri so they take precedence: with no computer connection,
        ' or with Form1.Label12 not "ok", the SRI and mail options are forced off and locked.
        If Form1.Label18.Text = "Computadora no conectada." Then
            CheckBox2.Checked = False
            CheckBox2.Enabled = False
            Label35.Visible = True
        End If
        If Form1.Label12.Text = "ok" Then
        Else
            CheckBox2.Enabled = False
            CheckBox2.Checked = False
            CheckBox3.Enabled = False
            CheckBox3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the form from a stored document in three steps: the header row matched by Label33 from
    ''' tablaComprobante, then the party from tablaCliente, then detail lines joined with Productos.
    ''' Purchase tables use Comprobantec columns and all others use Comprobantev columns.
    ''' </summary>
    Public Sub mostrardatos(ByVal tablaComprobante As String, ByVal columnaId As String, ByVal tablaDetalle As String, ByVal tablaCliente As String)
        'muestra datos de la factura
        conexion.consultatext("SELECT * FROM " & tablaComprobante & " where " & columnaId & " = '" & Replace(Label33.Text, "'", "''") & "'") 'muestra las facturas

        ' Label16 takes the stored document number, except when Label36 is 1, where it keeps the
        ' sequence set during load.
        If Form1.RadioButton6.Checked = True Then
            Label16.Text = conexion.dr("ComprobantecNumerocompleto").ToString
        ElseIf Label36.Text = 1 Then
            Label36.Text = "1"
        Else
            Label16.Text = conexion.dr("ComprobantevNumero").ToString
        End If

        ' The party id is read from ClienteId in every mode, including the supplier table, and is
        ' kept for the second query.
        Dim clienteId As String = conexion.dr("ClienteId").ToString
        Dim comprobanteId, formaPago As String
        If Form1.RadioButton6.Checked = True Then
            comprobanteId = conexion.dr("ComprobantecId").ToString
            formaPago = conexion.dr("ComprobantecFormapago").ToString
            TextBox8.Text = conexion.dr("ComprobantecSubtotal0").ToString
            TextBox9.Text = conexion.dr("ComprobantecSubtotal12").ToString
            TextBox10.Text = conexion.dr("ComprobantecSubtotal").ToString
            TextBox5.Text = conexion.dr("ComprobantecIvatotal").ToString
            TextBox12.Text = conexion.dr("ComprobantecDescuento").ToString
            TextBox11.Text = conexion.dr("ComprobantecTotal").ToString
            MetroTextBox1.Text = conexion.dr("ComprobantecDetalle").ToString
            DateTimePicker1.Text = conexion.dr("ComprobantecFecha")
        ElseIf Form1.RadioButton6.Checked <> True Then
            comprobanteId = conexion.dr("ComprobantevId").ToString
            formaPago = conexion.dr("ComprobantevFormapago").ToString
            TextBox8.Text = conexion.dr("ComprobantevSubtotal0").ToString
            TextBox9.Text = conexion.dr("ComprobantevSubtotal12").ToString
            TextBox10.Text = conexion.dr("ComprobantevSubtotal").ToString
            TextBox5.Text = conexion.dr("ComprobantevIvatotal").ToString
            TextBox12.Text = conexion.dr("ComprobantevDescuento").ToString
            TextBox11.Text = conexion.dr("ComprobantevTotal").ToString
            ' The date goes in as a date: Mono's picker reads Text only in its own display format.
            DateTimePicker1.Value = conexion.dr("ComprobantevFecha")
            ' Debit and credit notes show estado_4 in MetroTextBox1 instead of a client code.
            If Form1.RadioButton8.Checked = True Or Form1.RadioButton9.Checked = True Then
                MetroTextBox1.Text = conexion.dr("estado_4").ToString
            End If
        End If
        ' Only payment code "01" changes the combo; other codes leave the default set during load.
        If formaPago = "01" Then
            MetroComboBox1.Text = "Efectivo"
        End If
        ' clienteId and comprobanteId were copied to locals before this close because the shared
        ' reader is reused by the party query.
        conexion.conexion.Close()
        conexion.consultatext("SELECT * FROM " & tablaCliente & " where ClienteId = '" & Replace(clienteId, "'", "''") & "'") 'muestra clinete
        TextBox1.Text = conexion.dr("ClienteCiruc").ToString
        TextBox2.Text = conexion.dr("ClienteNombre").ToString
        TextBox3.Text = conexion.dr("ClienteTelefono").ToString
        TextBox4.Text = conexion.dr("ClienteDireccion").ToString
        TextBox13.Text = conexion.dr("ClienteEmail").ToString
        ' For sales and RadioButton10, MetroTextBox1 is overwritten with the client code,
        ' replacing anything set above.
        If Form1.RadioButton5.Checked = True Or Form1.RadioButton10.Checked = True Then
            MetroTextBox1.Text = conexion.dr("ClienteCodigo").ToString
        End If

        conexion.conexion.Close()
        Dim columnas, columnasPrecios, columnasConsulta As String
        columnas = "O.ProductoCod, O.ProductoDescripcion, C.DetallevCantidad, C.DetallevValor, C.DetallevDescuento, C.DetallevTotal, O.ProductoIva"
        columnasPrecios = ", O.ProductoPrecio1, O.ProductoPrecio2, O.ProductoPrecio3"
        columnasConsulta = ""
        ' Purchases add the three price columns, so indexes 7, 8 and 9 of each detail row are
        ' Precio 1 to Precio 3.
        If Form1.RadioButton6.Checked = True Then
            columnasConsulta = columnas & columnasPrecios
        Else
            columnasConsulta = columnas
        End If

        conexion.consulta("SELECT " & columnasConsulta & vbCrLf & "FROM " & tablaDetalle & " C INNER JOIN Productos O ON C.ProductoId = O.ProductoId WHERE C.ComprobantevId = '" & Replace(comprobanteId, "'", "''") & "'") 'detalle de factura

        For i As Integer = 0 To conexion.dv.Count - 1
            'muestra detalle de factura
            If Form1.RadioButton6.Checked = True Then

                ' A purchase row goes in as code, description, quantity, cost, price 1, price 2,
                ' an empty cell, price 3, then the line total from index 5. CInt rounds a
                ' fractional quantity to a whole number with halves going to even, so a quantity
                ' of two and a half becomes 2.
                DataGridView1.Rows.Add(conexion.dv(i).Row(0).ToString, conexion.dv(i).Row(1).ToString, CInt(conexion.dv(i).Row(2).ToString), conexion.dv(i).Row(3).ToString, conexion.dv(i).Row(7).ToString, conexion.dv(i).Row(8).ToString, "", conexion.dv(i).Row(9).ToString, conexion.dv(i).Row(5).ToString)
            Else
                ' Other documents add seven cells straight from indexes 0 to 6: code, description,
                ' quantity, value, discount, total and the product IVA flag.
                DataGridView1.Rows.Add(conexion.dv(i).Row(0).ToString, conexion.dv(i).Row(1).ToString, CInt(conexion.dv(i).Row(2).ToString), conexion.dv(i).Row(3).ToString, conexion.dv(i).Row(4).ToString, conexion.dv(i).Row(5).ToString, conexion.dv(i).Row(6).ToString)
            End If
        Next
        conexion.conexion.Close()
        ' Label34 above zero allows editing through IconButton7, and zero makes the grid read-only
        ' with no new rows; a negative value changes nothing.
        If Label34.Text > 0 Then
            IconButton7.Visible = True
        ElseIf Label34.Text = 0 Then
            DataGridView1.Enabled = False
            IconButton7.Visible = False
            DataGridView1.AllowUserToAddRows = False
        End If
    End Sub
    ''' <summary>
    ''' Builds "code  -  description" suggestions; non-purchase modes see only active products
    ''' (ProductoEstado = 'act'), while purchases see all products.
    ''' </summary>
    Public Function autocompletar() As AutoCompleteStringCollection
        If Form1.RadioButton6.Checked <> True Then
            conexion.consulta("Select ProductoCod, substring(ProductoCod,0,15) as codigo, ProductoDescripcion FROM Productos where ProductoEstado = 'act'")
        ElseIf Form1.RadioButton6.Checked = True Then
            conexion.consulta("Select ProductoCod, substring(ProductoCod,0,15) as codigo, ProductoDescripcion FROM Productos ")
        End If
        ' A fresh DataTable is filled from the adapter prepared by consulta, replacing earlier
        ' results in conexion.dt.
        conexion.dt = New DataTable
        Try
            conexion.da.Fill(conexion.dt)
            Dim col As New Windows.Forms.AutoCompleteStringCollection
            ' No rows gives an empty collection rather than Nothing.
            If conexion.dt.Rows.Count > 0 Then 'es si hay filas el datatble
                Dim i As DataRow
                For Each i In conexion.dt.Rows 'se crea la funcion FOR EACH para que se recorra por cada uno de los objetos del datatble
                    col.Add(Convert.ToString(i.Item("ProductoCod")) + "  -  " + Convert.ToString(i.Item("ProductoDescripcion"))) 'se agrega el item que vamos a guardar en la caja de texto
                Next

            End If
            Return col

        Catch ex As Exception
            System.Windows.MessageBox.Show("Se produjo un error : " & ex.Message)
            ' On failure the error is shown and Nothing is returned, so callers must check the
            ' result before using it as a text box source.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Works like autocompletar, but each suggestion is the product description alone, with the
    ''' same active-only filter outside purchases.
    ''' </summary>
    Public Function autocompletar2() As AutoCompleteStringCollection
        If Form1.RadioButton6.Checked <> True Then
            conexion.consulta("Select ProductoDescripcion FROM Productos where ProductoEstado = 'act'")
        ElseIf Form1.RadioButton6.Checked = True Then
            conexion.consulta("Select ProductoDescripcion FROM Productos ")
        End If
        conexion.dt = New DataTable
        Try
            conexion.da.Fill(conexion.dt)
            Dim col As New Windows.Forms.AutoCompleteStringCollection
            If conexion.dt.Rows.Count > 0 Then 'es si hay filas el datatble
                Dim i As DataRow
                For Each i In conexion.dt.Rows 'se crea la funcion FOR EACH para que se recorra por cada uno de los objetos del datatble
                    col.Add(Convert.ToString(i.Item("ProductoDescripcion"))) 'se agrega el item que vamos a guardar en la caja de texto
                Next

            End If
            Return col

        Catch ex As Exception
            System.Windows.MessageBox.Show("Se produjo un error : " & ex.Message)
            Return Nothing
        End Try
    End Function
End Class
