' Builds, signs, submits and mails the electronic tax document for one stored voucher, identified
' by idsri. parametros, propietario, cliente, firma and productos each run one query through the
' shared conexion, copy columns into private fields and close the connection, so later steps read
' those fields instead of the database. calculomod11 writes a 49-digit access key into the voucher
' row, and GetXmlFactura reloads the row, builds the invoice XML, saves it under the company
' folder and signs it into documentosfirmados. autorizacion and autorizaono send the signed file
' or the key through CSriws and write status columns back, while generapdf and enviapdf turn the
' signed XML into a PDF and email both files. The order matters: idsri must be set first,
' calculomod11 must run before GetXmlFactura, and autorizacion and generapdf depend on Docsri,
' tabla and Dfeimagen that earlier calls loaded on the same instance.
Imports System.Xml.Linq
Imports System.Xml
Imports System.Threading.Timer
Imports System.Globalization
Imports System.IO
Imports SRI
Imports SRI.PassStoreKS
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Aspose.Pdf
Imports Domain
Public Class ejecucionSRI
    ''' <summary>
    ''' Supplies the folder name (carpeta) under C:\ that autorizacion, generapdf and enviapdf use
    ''' to build the paths of signed XML and PDF files.
    ''' </summary>
    Public carpet As New Conexion_empresa
    ''' <summary>
    ''' Shared by every loader, so each query replaces the previous reader; the loaders must run one
    ''' after another, reading dr before the next query starts.
    ''' </summary>
    Dim conexion As New Conexion
    ''' <summary>
    ''' ComprobantevId of the voucher being processed; parametros, calculomod11, GetXmlFactura,
    ''' autorizacion and autorizaono all use it as the row key.
    ''' </summary>
    Public idsri As Integer

    ''' <summary>
    ''' After parametros this holds the date as day/month/four-digit year with slashes; calculomod11
    ''' strips the slashes only in its own copy of the run, and GetXmlFactura reloads it, so the XML
    ''' keeps the slashes.
    ''' </summary>
    Private ComprobantevFecha As String
    Private ComprobantevTipo As String
    Private ComprobantevNumero As String
    Private Docsri As String
    Private ClienteId As Integer
    ''' <summary>
    ''' The amount fields hold database text with the decimal comma turned into a point, so they go
    ''' into the XML unchanged and are compared as strings in the tax branches.
    ''' </summary>
    Private ComprobantevSubtotal12 As String
    Private ComprobantevIvatotal As String
    Private ComprobantevSubtotal0 As String
    Private ComprobantevSubtotal As String
    Private ComprobantevTotal As String
    Private EmpresaPropietario As String
    Private EmpresaNombre As String
    Private EmpresaDireccion As String
    Private EmpresaOlc As String
    Private EmpresaId As String
    Private ClienteCiruc As String
    Private ClienteNombre As String
    Private ClienteDireccion As String
    Private ClienteEmail As String
    ''' <summary>
    ''' Certificate file path, logo image path and certificate password, loaded by firma for the
    ''' signer and the PDF generator.
    ''' </summary>
    Private Dfeubicacionarchivop12 As String
    Private Dfeimagen As String
    Private Dfecontrasena As String
    Private ProductoId As String
    Private ProductoDescripcion As String
    Private ProductoCod As String
    Private ProductoIva As String
    Private conteo As Integer
    ''' <summary>
    ''' Header and detail table names, set only by parametros; when none of the tested radio buttons
    ''' is checked they keep whatever they held before.
    ''' </summary>
    Dim tabla As String
    Dim tabladetall As String

    ''' <summary>
    ''' Loads the voucher header for idsri from the table chosen by Form1's radio buttons: button 9
    ''' means credit notes, 8 means debit notes, and 5 or 10 mean sales, with the first matching
    ''' test winning.
    ''' </summary>
    Public Sub parametros()
        If Form1.RadioButton9.Checked = True Then
            tabla = "ComprobanteNotaCredito"
            tabladetall = "DetalleCredito"

        ElseIf Form1.RadioButton8.Checked = True Then
            tabla = "ComprobanteNotaDebito"
            tabladetall = "DetalleDebito"

        ElseIf Form1.RadioButton5.Checked = True Or Form1.RadioButton10.Checked = True Then

            tabla = "ComprobanteVenta"
            tabladetall = "DetalleVenta"

        End If
        ' The reads below assume consultatext leaves dr positioned on the matching row; they must
        ' happen before the connection is closed.
        conexion.consultatext("SELECT * FROM " & tabla & " where ComprobantevId = " & idsri)


        ' CDate parses the stored value with the current culture, and Format rewrites it with
        ' two-digit day and month and a four-digit year.
        Me.ComprobantevFecha = Format(CDate((Me.conexion.dr("ComprobantevFecha").ToString)), "dd/MM/yyyy")
        Me.ComprobantevTipo = Me.conexion.dr("ComprobantevTipo").ToString
        Me.ComprobantevNumero = Me.conexion.dr("ComprobantevNumero").ToString
        Me.Docsri = Me.conexion.dr("Docsri").ToString
        ' ClienteId is an Integer, so the text is converted implicitly and a non-numeric value
        ' throws here.
        Me.ClienteId = Me.conexion.dr("ClienteId").ToString
        ' A value read as "12,50" under a comma-decimal culture becomes "12.50", the form the XML
        ' needs.
        Me.ComprobantevSubtotal12 = Replace(Me.conexion.dr("ComprobantevSubtotal12").ToString, ",", ".")
        Me.ComprobantevIvatotal = Replace(Me.conexion.dr("ComprobantevIvatotal").ToString, ",", ".")
        Me.ComprobantevSubtotal0 = Replace(Me.conexion.dr("ComprobantevSubtotal0").ToString, ",", ".")
        Me.ComprobantevSubtotal = Replace(Me.conexion.dr("ComprobantevSubtotal").ToString, ",", ".")
        Me.ComprobantevTotal = Replace(Me.conexion.dr("ComprobantevTotal").ToString, ",", ".")
        ' Closing here lets the next loader reuse the same Conexion object.
        Me.conexion.conexion.Close()
    End Sub
    ''' <summary>
    ''' Depends on EmpresaId, which only propietario fills, so propietario has to run first, as it
    ''' does in GetXmlFactura.
    ''' </summary>
    Public Sub firma()
        conexion.consultatext("SELECT * FROM Tbdatosfacturacionelectronicas where FkEmpresa = " & EmpresaId)
        Me.Dfeubicacionarchivop12 = Me.conexion.dr("Dfeubicacionarchivop12").ToString
        Me.Dfeimagen = Me.conexion.dr("Dfeimagen").ToString
        Me.Dfecontrasena = Me.conexion.dr("Dfecontrasena").ToString
        Me.conexion.conexion.Close()
    End Sub
    ''' <summary>
    ''' Called once per detail row; each call overwrites the three product fields, so they must be
    ''' read before the next row is loaded.
    ''' </summary>
    Public Sub productos()
        conexion.consultatext("SELECT * FROM Productos where ProductoId = " & ProductoId)
        Me.ProductoDescripcion = Me.conexion.dr("ProductoDescripcion").ToString
        Me.ProductoCod = Me.conexion.dr("ProductoCod").ToString
        Me.ProductoIva = Me.conexion.dr("ProductoIva").ToString
        Me.conexion.conexion.Close()
    End Sub
    ''' <summary>
    ''' Finds the issuing company by the RUC shown in Form1.Label5, doubling single quotes for the
    ''' SQL literal, and sets EmpresaId for firma.
    ''' </summary>
    Public Sub propietario()
        conexion.consultatext("SELECT * FROM Empresas where EmpresaRuc = '" & Replace(Form1.Label5.Text, "'", "''") & "'")
        Me.EmpresaPropietario = Me.conexion.dr("EmpresaPropietario").ToString
        Me.EmpresaNombre = Me.conexion.dr("EmpresaNombre").ToString
        Me.EmpresaDireccion = Me.conexion.dr("EmpresaDireccion").ToString
        Me.EmpresaOlc = Me.conexion.dr("EmpresaOlc").ToString
        Me.EmpresaId = Me.conexion.dr("EmpresaId").ToString
        Me.conexion.conexion.Close()
    End Sub

    ''' <summary>
    ''' Uses ClienteId from parametros; the email read here becomes the infoAdicional field of the
    ''' invoice.
    ''' </summary>
    Public Sub cliente()
        conexion.consultatext("SELECT * FROM Clientes where ClienteId = " & ClienteId)
        Me.ClienteCiruc = Me.conexion.dr("ClienteCiruc").ToString
        Me.ClienteNombre = Me.conexion.dr("ClienteNombre").ToString
        Me.ClienteDireccion = Me.conexion.dr("ClienteDireccion").ToString
        Me.ClienteEmail = Me.conexion.dr("ClienteEmail").ToString
        Me.conexion.conexion.Close()
    End Sub

    ''' <summary>
    ''' Builds the access key and stores it in the voucher's Docsri column only; the Docsri field
    ''' keeps its old value, which is why GetXmlFactura calls parametros again before checking the
    ''' length.
    ''' </summary>
    Public Sub calculomod11(ambiente As String)
        parametros()


        Dim rnd As New Random
        ' Gives a random number below 100000000, padded with D8 to eight digits, so 4217 becomes
        ' "00004217".
        Dim codigoNumerico As String = rnd.Next(0, 100000000).ToString("D8")

        Dim removerdiagonal As New System.Text.RegularExpressions.Regex("/")
        Dim removerguion As New System.Text.RegularExpressions.Regex("-")


        ' A number such as "001-002-000000123" becomes the 15 digits "001002000000123" needed by
        ' the key layout.
        ComprobantevFecha = removerdiagonal.Replace(ComprobantevFecha, "")
        ComprobantevNumero = removerguion.Replace(ComprobantevNumero, "")


        Dim suma As Integer = 0
        Dim factor As Integer = 7

        ' The parts are ddMMyyyy (8), type (2 here), RUC (13), ambiente (1), the number without
        ' dashes (15), the eight-digit code and "1". That gives 8+2+13+1+15+8+1 = 48 digits, and
        ' the check digit makes 49. GetXmlFactura requires exactly 49.
        Dim clave As String = ComprobantevFecha & ComprobantevTipo & Form1.Label5.Text & ambiente & ComprobantevNumero & codigoNumerico & "1" ' enviar como string
        Dim digitos As Char() = clave.ToCharArray

        ' Weights run 7,6,5,4,3,2 from the leftmost digit and then start again at 7. Resetting
        ' when factor reaches 1 keeps 1 out of the cycle.
        For Each caracter In digitos
            ' Every character must be a digit; a letter anywhere in the key, including Label5's
            ' text, makes Convert.ToInt32 throw.
            suma = suma + Convert.ToInt32(caracter.ToString) * factor
            factor = factor - 1
            If factor = 1 Then
                factor = 7
            End If
        Next
        ' With suma = 250, 250 Mod 11 = 8 and 11 - 8 = 3, so the check digit is 3; a remainder of
        ' 0 gives 11, mapped to 0, and a remainder of 1 gives 10, mapped to 1, keeping the result
        ' to one digit.
        Dim mod11 As Integer = suma Mod 11
        mod11 = 11 - mod11
        If mod11 = 11 Then
            mod11 = 0
        End If
        If mod11 = 10 Then
            mod11 = 1
        End If
        clave = clave & mod11.ToString

        ' The key is written to the voucher row named by tabla and idsri.
        conexion.Actualizar(tabla, "Docsri = '" & clave & "'", " ComprobantevId = " & idsri)
        conexion.conexion.Close()
    End Sub

    ''' <summary>
    ''' Reloads everything from the database in dependency order: parametros gives ClienteId and
    ''' Docsri, propietario gives EmpresaId for firma, and cliente fills the buyer fields. It
    ''' returns Nothing when the buyer identity is rejected or the key is not 49 characters, and
    ''' otherwise returns the document that was also saved and signed.
    ''' </summary>
    Public Function GetXmlFactura() As XmlDocument
        parametros()
        propietario()
        cliente()
        firma()
        Dim document As XDocument = New XDocument(New XDeclaration("1.0", "UTF-8", "yes"), Nothing)

        ' The key's ambiente digit comes from the argument passed to calculomod11, while this
        ' element is fixed at 2, so both must match for the key to agree with the XML.
        Dim ambiente As String = "2" 'este es la factura de produccion y que nos debe generar 
        Dim tipoidenti As String
        ' Mid is 1-based, so "001-002-000000123" gives estab "001", ptoEmi "002" and secuencial
        ' "000000123", skipping the dashes at positions 4 and 8.
        Dim establecimiento As String = Mid(Me.ComprobantevNumero, 1, 3)
        Dim ptoEmision As String = Mid(Me.ComprobantevNumero, 5, 3)

        Dim secuencial As String = Mid(Me.ComprobantevNumero, 9, 9)
        Dim identificacionC As String

        ' Any key length other than 49 sends a Nothing document to GetXmlDocument, which returns
        ' Nothing without saving or signing.
        If Me.Docsri.Length = 49 Then

            Dim factura = New XElement("factura", New XAttribute("version", "1.1.0"), New XAttribute("id", "comprobante"))



            '#Inico Cabecera de Factura
            Dim infotributaria = New XElement("infoTributaria",
                New XElement("ambiente", ambiente),
                New XElement("tipoEmision", "1"),
                New XElement("razonSocial", EmpresaPropietario),
                New XElement("nombreComercial", EmpresaNombre),
                New XElement("ruc", Form1.Label5.Text),
                New XElement("claveAcceso", Docsri),
                New XElement("codDoc", ComprobantevTipo),
                  New XElement("estab", establecimiento),
                    New XElement("ptoEmi", ptoEmision),
                    New XElement("secuencial", secuencial),
                New XElement("dirMatriz", EmpresaDireccion)
                )
            factura.Add(infotributaria)
            ' A 10-character identity is coded "05" and a 13-character one "04"; any other length
            ' shows a message and returns Nothing before anything is saved.
            If ClienteCiruc.Length = 10 AndAlso Not String.IsNullOrWhiteSpace(ClienteCiruc) Then
                tipoidenti = "05"
                identificacionC = ClienteCiruc
            ElseIf ClienteCiruc.Length = 13 AndAlso Not String.IsNullOrWhiteSpace(ClienteCiruc) Then
                tipoidenti = "04"
                identificacionC = ClienteCiruc
            Else
                MessageBox.Show("el numero de cedula o ruc son incorrectos")
                Return Nothing
            End If
            Dim infofactura = New XElement("infoFactura",
              New XElement("fechaEmision", ComprobantevFecha),
              New XElement("dirEstablecimiento", EmpresaDireccion),
              New XElement("obligadoContabilidad", EmpresaOlc),
              New XElement("tipoIdentificacionComprador", tipoidenti),
              New XElement("razonSocialComprador", ClienteNombre),
              New XElement("identificacionComprador", identificacionC),
              New XElement("direccionComprador", ClienteDireccion),
              New XElement("totalSinImpuestos", ComprobantevSubtotal),
              New XElement("totalDescuento", "0.00")
              )
            ' These are string comparisons, so "15.00" > "0.00" holds because '1' sorts after '0'.
            ' A zero stored as "0" rather than "0.00" fails the equality tests, and then no
            ' totalConImpuestos is added at all.
            If ComprobantevSubtotal12 > "0.00" AndAlso ComprobantevIvatotal > "0.00" AndAlso ComprobantevSubtotal0 = "0.00" Then
                Dim totalconimpuestos = New XElement("totalConImpuestos")
                Dim totalimpuesto = New XElement("totalImpuesto")
                totalimpuesto.Add(New XElement("codigo", "2"))
                totalimpuesto.Add(New XElement("codigoPorcentaje", "4"))
                totalimpuesto.Add(New XElement("baseImponible", ComprobantevSubtotal12))
                totalimpuesto.Add(New XElement("tarifa", "15")) ' es la porcentaje de impuesto
                totalimpuesto.Add(New XElement("valor", ComprobantevIvatotal))

                totalconimpuestos.Add(totalimpuesto)

                infofactura.Add(totalconimpuestos)

            ElseIf ComprobantevSubtotal0 > "0.00" AndAlso ComprobantevIvatotal = "0.00" AndAlso ComprobantevSubtotal12 = "0.00" Then

                Dim totalconimpuestos = New XElement("totalConImpuestos")
                Dim totalimpuesto = New XElement("totalImpuesto")
                totalimpuesto.Add(New XElement("codigo", "2"))
                totalimpuesto.Add(New XElement("codigoPorcentaje", "0"))
                totalimpuesto.Add(New XElement("baseImponible", ComprobantevSubtotal0))
                totalimpuesto.Add(New XElement("tarifa", "0"))
                totalimpuesto.Add(New XElement("valor", "0.00"))

                totalconimpuestos.Add(totalimpuesto)

                infofactura.Add(totalconimpuestos)

            End If
            ' A separate If rather than ElseIf, but it cannot overlap the branches above, since
            ' each of those needs one subtotal equal to "0.00"; here both bases get their own
            ' totalImpuesto, 0% first.
            If ComprobantevSubtotal0 > "0.00" AndAlso ComprobantevSubtotal12 > "0.00" AndAlso ComprobantevIvatotal > "0.00" Then

                Dim totalconimpuestos = New XElement("totalConImpuestos")
                Dim totalimpuesto = New XElement("totalImpuesto")
                totalimpuesto.Add(New XElement("codigo", "2"))
                totalimpuesto.Add(New XElement("codigoPorcentaje", "0"))
                totalimpuesto.Add(New XElement("baseImponible", ComprobantevSubtotal0))
                totalimpuesto.Add(New XElement("tarifa", "0"))
                totalimpuesto.Add(New XElement("valor", "0.00"))
                totalconimpuestos.Add(totalimpuesto)

                totalimpuesto = New XElement("totalImpuesto")
                totalimpuesto.Add(New XElement("codigo", "2"))
                totalimpuesto.Add(New XElement("codigoPorcentaje", "4"))
                totalimpuesto.Add(New XElement("baseImponible", ComprobantevSubtotal12))
                totalimpuesto.Add(New XElement("tarifa", "15")) ' es la porcentaje de impuesto
                totalimpuesto.Add(New XElement("valor", ComprobantevIvatotal))

                totalconimpuestos.Add(totalimpuesto)

                infofactura.Add(totalconimpuestos)
            End If
            ' No tip, dollar currency, and one payment with formaPago "01" covering the whole
            ' total.
            infofactura.Add(New XElement("propina", "0.00"))
            infofactura.Add(New XElement("importeTotal", ComprobantevTotal))
            infofactura.Add(New XElement("moneda", "DÓLAR"))
            Dim pagos = New XElement("pagos")
            Dim pago = New XElement("pago")
            pago.Add(New XElement("formaPago", "01"))
            pago.Add(New XElement("total", Me.ComprobantevTotal))

            pagos.Add(pago)

            infofactura.Add(pagos)

            factura.Add(infofactura)

            Dim detalles = New XElement("detalles")
            Dim detalle As XElement
            Dim preciototal As String

            Dim cantidad As String
            ' This local shadows the class field of the same name.
            Dim conteo As Integer

            ' Columns are used by position below: 0 ProductoId, 1 quantity, 2 value, 3 discount, 4
            ' line total.
            conexion.consulta("SELECT ProductoId, DetallevCantidad, DetallevValor, DetallevDescuento, DetallevTotal FROM " & tabladetall & " where ComprobantevId = " & idsri)
            preciototal = 0
            cantidad = 0
            conteo = 0

            For conteo = 0 To conexion.dv.Count - 1

                Me.ProductoId = conexion.dv(conteo).Row(0).ToString

                productos()
                detalle = New XElement("detalle")
                detalle.Add(New XElement("codigoPrincipal", ProductoCod))
                detalle.Add(New XElement("codigoAuxiliar", ProductoId))
                detalle.Add(New XElement("descripcion", ProductoDescripcion))
                cantidad = conexion.dv(conteo).Row(1).ToString
                detalle.Add(New XElement("cantidad", Replace(cantidad, ",", ".")))
                ' DetallevValor is divided by the number in lblivasubido, so a value of 10 with a
                ' label of 1.15 gives 8.69565…; preciototal is a String, so the quotient is kept
                ' as text and converted back when multiplied.
                preciototal = conexion.dv(conteo).Row(2) / Form1.lblivasubido.Text
                ' InvariantCulture with "0.00" rounds to two places and always uses a point, so
                ' 8.69565… is written as "8.70".
                Dim precioUnitario = String.Format(CultureInfo.InvariantCulture, "{0:0.00}", (conexion.dv(conteo).Row(2) / Form1.lblivasubido.Text))
                detalle.Add(New XElement("precioUnitario", Replace(precioUnitario, ",", ".")))
                detalle.Add(New XElement("descuento", Replace(conexion.dv(conteo).Row(3).ToString, ",", ".")))

                ' The line total uses the unrounded preciototal, not the two-decimal
                ' precioUnitario, less the line's discount. For example 8.69565 × 3 = 26.087
                ' becomes "26.09", while 8.70 × 3 would be 26.10.
                Dim totalSinImpuesto = String.Format(CultureInfo.InvariantCulture, "{0:0.00}", preciototal * cantidad - conexion.dv(conteo).Row(3))
                detalle.Add(New XElement("precioTotalSinImpuesto", Replace(totalSinImpuesto, ",", ".")))

                Dim impuestos As New XElement("impuestos")
                Dim impuesto As New XElement("impuesto")
                impuesto.Add(New XElement("codigo", "2"))
                ' Only the exact text "0.00" selects the 0% block; any other text, including "0",
                ' falls through to 15%.
                If ProductoIva.Equals("0.00") Then
                    impuesto.Add(New XElement("codigoPorcentaje", "0"))
                    impuesto.Add(New XElement("tarifa", "0"))
                    impuesto.Add(New XElement("baseImponible", Replace(totalSinImpuesto, ",", ".")))
                    impuesto.Add(New XElement("valor", "0.00"))
                Else
                    impuesto.Add(New XElement("codigoPorcentaje", "4")) ' este valor es para identificar si
                    impuesto.Add(New XElement("tarifa", "15"))
                    impuesto.Add(New XElement("baseImponible", Replace(totalSinImpuesto, ",", ".")))
                    ' Tax comes from the unrounded preciototal × cantidad × 0.15, without
                    ' subtracting the discount, so 8.69565 × 3 × 0.15 = 3.913 is written as
                    ' "3.91".
                    impuesto.Add(New XElement("valor", String.Format(CultureInfo.InvariantCulture, "{0:0.00}", preciototal * cantidad * 0.15)))

                End If
                impuestos.Add(impuesto)
                detalle.Add(impuestos)
                detalles.Add(detalle)
            Next

            factura.Add(detalles)


            ' A single Email field carrying the buyer's address from cliente, even when that
            ' address is empty.
            Dim infoadicional = New XElement("infoAdicional")
            Dim campoadicional = New XElement("campoAdicional")
            campoadicional.Add(New XAttribute("nombre", "Email"))
            campoadicional.Value = ClienteEmail

            infoadicional.Add(campoadicional)

            factura.Add(infoadicional)

            document.Add(factura)

            ' The access key becomes the file name of both the unsigned and the signed XML.
            Return GetXmlDocument(document, Me.Docsri, Me.idsri, Dfeubicacionarchivop12, Dfecontrasena)
        Else

            document = Nothing
            Return GetXmlDocument(document, Me.Docsri, Me.idsri, Dfeubicacionarchivop12, Dfecontrasena)
        End If
    End Function

    ''' <summary>
    ''' Same invoice structure as GetXmlFactura, but the header values come in as parameters.
    ''' Form1.Label5 and the product lookup are still read from this instance. The detail prices and
    ''' totals here are taken from DetallevValor and DetallevTotal as stored, without dividing.
    ''' </summary>
    Public Function GenerarXmlFactura(ByVal ComprobantevNumero As String, ByVal ComprobantevTipo As String, ByVal ComprobantevFecha As String,
 ByVal ComprobantevSubtotal As String, ByVal ComprobantevSubtotal12 As String, ByVal ComprobantevSubtotal0 As String,
  ByVal ComprobantevIvatotal As String, ByVal ComprobantevTotal As String,
  ByVal EmpresaPropietario As String, ByVal EmpresaNombre As String, ByVal EmpresaDireccion As String,
  ByVal EmpresaOlc As String, ByVal ClienteCiruc As String, ByVal ClienteNombre As String, ByVal ClienteDireccion As String,
  ByVal ClienteEmail As String, ByVal Docsri As String, idsri As Integer, tabladetall As String, Dfeubicacionarchivop12 As String, Dfecontrasena As String) As XmlDocument

        ' Unlike GetXmlFactura, this takes no length check on Docsri and does not call the loaders
        ' except productos, so every header value must come in already formatted.
        Dim document As XDocument = New XDocument(New XDeclaration("1.0", "UTF-8", "yes"), Nothing)
        Dim ambiente As String = "2"
        Dim tip As String
        Dim ident As String
        ' The same 1-based split as in GetXmlFactura: characters 1–3, 5–7 and 9–17 of a dashed
        ' number.
        Dim establecimiento As String = Mid(ComprobantevNumero, 1, 3)
        Dim ptoEmision As String = Mid(ComprobantevNumero, 5, 3)
        Dim secuencial As String = Mid(ComprobantevNumero, 9, 9)

        Dim factura = New XElement("factura", New XAttribute("version", "1.1.0"), New XAttribute("id", "comprobante"))


        '#Inico Cabecera de Factura
        Dim infotributaria = New XElement("infoTributaria",
            New XElement("ambiente", ambiente),
            New XElement("tipoEmision", "1"),
            New XElement("razonSocial", EmpresaPropietario),
            New XElement("nombreComercial", EmpresaNombre),
            New XElement("ruc", Form1.Label5.Text),
            New XElement("claveAcceso", Docsri),
            New XElement("codDoc", ComprobantevTipo),
              New XElement("estab", establecimiento),
                New XElement("ptoEmi", ptoEmision),
                New XElement("secuencial", secuencial),
            New XElement("dirMatriz", EmpresaDireccion)
            )
        factura.Add(infotributaria)

        ' The same 10/13-length rule; on any other length a message is shown and Nothing is
        ' returned before saving.
        If ClienteCiruc.Length = 10 AndAlso Not String.IsNullOrWhiteSpace(ClienteCiruc) Then
            tip = "05"
            ident = ClienteCiruc
        ElseIf ClienteCiruc.Length = 13 AndAlso Not String.IsNullOrWhiteSpace(ClienteCiruc) Then
            tip = "04"
            ident = ClienteCiruc
        Else
            MessageBox.Show("El número de cédula o RUC es incorrecto")
            Return Nothing
        End If
        Dim infofactura = New XElement("infoFactura",
          New XElement("fechaEmision", ComprobantevFecha),
          New XElement("dirEstablecimiento", EmpresaDireccion),
          New XElement("obligadoContabilidad", EmpresaOlc),
          New XElement("tipoIdentificacionComprador", tip),
          New XElement("razonSocialComprador", ClienteNombre),
          New XElement("identificacionComprador", ident),
          New XElement("direccionComprador", ClienteDireccion),
          New XElement("totalSinImpuestos", ComprobantevSubtotal),
          New XElement("totalDescuento", "0.00")
          )
        ' Added to infoFactura whatever happens, so it stays empty when no branch matches; these
        ' totalImpuesto entries carry no tarifa element.
        Dim totalconimpuestos = New XElement("totalConImpuestos")
        If ComprobantevSubtotal12 > "0.00" AndAlso ComprobantevIvatotal > "0.00" AndAlso ComprobantevSubtotal0 = "0.00" Then

            totalconimpuestos.Add(New XElement("totalImpuesto",
                 New XElement("codigo", "2"),
                 New XElement("codigoPorcentaje", "4"),
                 New XElement("baseImponible", ComprobantevSubtotal12),
                 New XElement("valor", ComprobantevIvatotal)))

        ElseIf ComprobantevSubtotal0 > "0.00" AndAlso ComprobantevIvatotal = "0.00" AndAlso ComprobantevSubtotal12 = "0.00" Then

            totalconimpuestos.Add(New XElement("totalImpuesto",
                   New XElement("codigo", "2"),
                                     New XElement("codigoPorcentaje", "0"),
                                      New XElement("baseImponible", ComprobantevSubtotal0),
                                      New XElement("valor", "0.00")))

        ElseIf ComprobantevSubtotal0 > "0.00" AndAlso ComprobantevSubtotal12 > "0.00" AndAlso ComprobantevIvatotal > "0.00" Then

            ' The mixed case writes the 0% base first and then the 15% base.
            totalconimpuestos.Add(New XElement("totalImpuesto",
                   New XElement("codigo", "2"),
                                     New XElement("codigoPorcentaje", "0"),
                                      New XElement("baseImponible", ComprobantevSubtotal0),
                                      New XElement("valor", "0.00")))

            totalconimpuestos.Add(New XElement("totalImpuesto",
                   New XElement("codigo", "2"),
                                     New XElement("codigoPorcentaje", "4"),
                                      New XElement("baseImponible", ComprobantevSubtotal12),
                                      New XElement("valor", ComprobantevIvatotal)))
        End If
        infofactura.Add(totalconimpuestos)
        infofactura.Add(New XElement("propina", "0.00"),
   New XElement("importeTotal", ComprobantevTotal),
   New XElement("moneda", "DÓLAR"))

        Dim pagos = New XElement("pagos",
           New XElement("pago",
            New XElement("formaPago", "01"),
   New XElement("total", ComprobantevTotal)))
        infofactura.Add(pagos)
        factura.Add(infofactura)

        Dim detalles = New XElement("detalles")
        ' This grid only serves to walk the rows of conexion.dv; it is never shown.
        Dim dgv As New DataGridView
        conexion.consulta("SELECT ProductoId, DetallevCantidad, DetallevValor, DetallevDescuento, DetallevTotal FROM " & tabladetall & " where ComprobantevId = " & idsri)

        ' A grid on no form gets its rows only with a binding context of its own, and no new row.
        dgv.BindingContext = New BindingContext()
        dgv.AllowUserToAddRows = False
        dgv.DataSource = conexion.dv
        For Each row As DataGridViewRow In dgv.Rows
            ' Cells follow the SELECT order, so cell 0 is ProductoId; a null cell value throws on
            ' ToString.
            Dim ProductoId As String = row.Cells(0).Value.ToString
            Me.ProductoId = ProductoId

            productos()
            Dim detalle = New XElement("detalle",
                New XElement("codigoPrincipal", ProductoCod),
            New XElement("codigoAuxiliar", ProductoId),
            New XElement("descripcion", ProductoDescripcion),
            New XElement("cantidad", Replace(row.Cells(1).Value.ToString, ",", ".")),
            New XElement("precioUnitario", Replace(row.Cells(2).Value.ToString, ",", ".")),
            New XElement("descuento", Replace(row.Cells(3).Value.ToString, ",", ".")),
            New XElement("precioTotalSinImpuesto", Replace(row.Cells(4).Value.ToString, ",", ".")))

            Dim impuestos As New XElement("impuestos")
            Dim impuesto As New XElement("impuesto", New XElement("codigo", "2"))
            If ProductoIva.Equals("0.00") Then
                impuesto.Add(New XElement("codigoPorcentaje", "0"))
                impuesto.Add(New XElement("tarifa", "0"))
                impuesto.Add(New XElement("baseImponible", Replace(row.Cells(4).Value.ToString, ",", ".")))
                impuesto.Add(New XElement("valor", "0.00"))
            Else
                impuesto.Add(New XElement("codigoPorcentaje", "4"))
                impuesto.Add(New XElement("tarifa", "15"))
                impuesto.Add(New XElement("baseImponible", Replace(row.Cells(4).Value.ToString, ",", ".")))
                ' Tax is the stored line total × 0.15, for example 26.09 × 0.15 = 3.9135, written
                ' as "3.91"; the Object cell value is multiplied late-bound.
                impuesto.Add(New XElement("valor", String.Format(CultureInfo.InvariantCulture, "{0:0.00}", row.Cells(4).Value * 0.15)))
            End If
            impuestos.Add(impuesto)
            detalle.Add(impuestos)
            detalles.Add(detalle)
        Next
        factura.Add(detalles)

        Dim infoadicional = New XElement("infoAdicional")
        Dim campoadicional = New XElement("campoAdicional", New XAttribute("nombre", "Email"))

        ' When the email is empty the element is still written, with no text.
        If Not String.IsNullOrEmpty(ClienteEmail) Then
            campoadicional.Value = ClienteEmail
        End If
        infoadicional.Add(campoadicional)
        factura.Add(infoadicional)

        document.Add(factura)

        Return GetXmlDocument(document, Docsri, idsri, Dfeubicacionarchivop12, Dfecontrasena)


    End Function

    ''' <summary>
    ''' Turns the XDocument into an XmlDocument through a reader. When a declaration exists, which
    ''' both builders always supply, it saves the file as
    ''' C:\&lt;carpeta&gt;\facturaelectronicaprocesados\&lt;key&gt;.xml and signs it. A Nothing
    ''' document returns Nothing with no file written.
    ''' </summary>
    Private Shared Function GetXmlDocument(ByVal document As XDocument, lbl As String, idcomp As Integer, Dfeubicacionarchivop12 As String, Dfecontrasena As String) As XmlDocument
        If document Is Nothing Then
            Return Nothing
        End If

        Using xmlReader = document.CreateReader()
            Dim xmlDocument = New XmlDocument()
            xmlDocument.Load(xmlReader)

            Dim carpeta As New Conexion_empresa


            If document.Declaration IsNot Nothing Then
                ' The loaded XmlDocument has no declaration node, so one is built from the
                ' XDeclaration and placed first, before saving.
                Dim declaration = xmlDocument.CreateXmlDeclaration(document.Declaration.Version, document.Declaration.Encoding, document.Declaration.Standalone)

                xmlDocument.InsertBefore(declaration, xmlDocument.FirstChild)

                ' Saving under the key overwrites any earlier file for the same voucher, and the
                ' signer below reads this exact path.
                xmlDocument.Save("C:\" & carpeta.carpeta & "\facturaelectronicaprocesados\" & lbl & ".xml")

                firmarFactura(lbl, Dfeubicacionarchivop12, Dfecontrasena)
            End If

            Return xmlDocument
        End Using
    End Function

    ''' <summary>
    ''' Signs the saved file with the certificate path and password loaded by firma, writing the
    ''' result under the same name in documentosfirmados, where autorizacion and generapdf look for
    ''' it.
    ''' </summary>
    Private Shared Sub firmarFactura(ByVal cadena As String, Dfeubicacionarchivop12 As String, Dfecontrasena As String)
        Dim signer As New Signer()
        Dim carpeta As New Conexion_empresa


        signer.Sign("C:\" & carpeta.carpeta & "\facturaelectronicaprocesados\" & cadena & ".xml", "C:\" & carpeta.carpeta & "\documentosfirmados\" & cadena & ".xml", Dfeubicacionarchivop12, Dfecontrasena)
    End Sub


    ''' <summary>
    ''' Reads the whole file, encodes it in Base64 and passes it to the CSriws test reception call.
    ''' </summary>
    Public Function RecepcionComprobantePrueba(path As String) As CRespuestaRecepcion

        Dim sriws As New CSriws
        Return sriws.RecepcionComprobantePrueba(Convert.ToBase64String(System.IO.File.ReadAllBytes(path)))
    End Function

    ''' <summary>
    ''' The same Base64 encoding, sent to the offline reception call that autorizacion uses.
    ''' </summary>
    Public Function RecepcionComprobanteOffline(path As String) As CRespuestaRecepcion

        Dim sriws As New CSriws
        Return sriws.RecepcionComprobanteOffline(Convert.ToBase64String(System.IO.File.ReadAllBytes(path)))
    End Function

    ''' <summary>
    ''' Sends the signed file and records the reception result. It does not call parametros, so
    ''' Docsri and tabla must already be loaded on this instance, as GetXmlFactura leaves them.
    ''' </summary>
    Public Sub autorizacion()
        Dim firmado = "C:\" & carpet.carpeta & "\documentosfirmados\" & Docsri & ".xml"
        Dim conexionEstado = New Conexion
        ' Both start as "0"; EN PROCESAMIENTO sets only estado_1 to 3, and an unlisted state
        ' leaves both at "0" but still writes them.
        Dim estado1 As String = 0
        Dim estado2 As String = 0
        Dim respuestas As CRespuestaRecepcion = RecepcionComprobanteOffline(firmado)
        If respuestas.Estado.Equals("RECIBIDA") Then 'si llego un mensaje decir RECIBIDA o lina cadena en base 64
            estado1 = 1
            estado2 = "RECIBIDA"
        ElseIf respuestas.Estado.Equals("DEVUELTA") Then
            estado1 = 2
            ' Takes the first message of the first returned voucher; empty lists would throw here.
            estado2 = "DEVUELTA " & respuestas.Comprobantes(0).Mensajes(0).Mensaje.ToString

        ElseIf respuestas.Estado.Equals("EN PROCESAMIENTO") Then
            estado1 = 3
        End If
        ' The status is written to the document's own table by idsri. Single quotes in the message are
        ' doubled for the SQL literal.
        conexionEstado.Actualizar(tabla, "estado_1 ='" & estado1 & "', estado_2 ='" & Replace(estado2, "'", "''") & "'", "ComprobantevId = " & idsri)
        conexionEstado.conexion.Close()
    End Sub
    ''' <summary>
    ''' Builds the PDF from the signed XML named by Docsri and from the logo file at Dfeimagen, so
    ''' firma and a loader of Docsri must have run on this instance.
    ''' </summary>
    Public Sub generapdf()
        Dim carpetaPdf = "C:\" & carpet.carpeta & "\pdf"

        Dim generar As New CGenerarRide
        Dim dataAutorizado As XDocument = XDocument.Load("C:\" & carpet.carpeta & "\documentosfirmados\" & Docsri & ".xml")

        Dim imageBytes As Byte() = File.ReadAllBytes(Dfeimagen)
        Dim imageStream As Stream = New MemoryStream(imageBytes)

        generar.GeneracionRideFactura(carpetaPdf, dataAutorizado, imageStream)
    End Sub
    ''' <summary>
    ''' Calls parametros itself to reload Docsri and tabla, then asks CSriws for the authorization
    ''' of that key.
    ''' </summary>
    Public Sub autorizaono()
        parametros()
        Dim conexionEstado = New Conexion

        Dim estado3 As String = 0
        Dim estado4 As String = 0
        Dim sriws As New CSriws
        Dim responsefact As CRespuestaAutorizacion = sriws.AutorizacionComprobanteOffline(Docsri)

        ' When no voucher comes back, both columns are still written with "0".
        If responsefact.Comprobantes.Count = 0 Then


        ElseIf responsefact.Comprobantes(0).Estado.Equals("AUTORIZADO") Then
            ' Authorized gives estado_3 the state text and estado_4 "1"; not authorized stores the
            ' first message in estado_4.
            estado3 = responsefact.Comprobantes(0).Estado
            estado4 = 1
        ElseIf responsefact.Comprobantes(0).Estado.Equals("NO AUTORIZADO") Then
            estado3 = responsefact.Comprobantes(0).Estado
            estado4 = responsefact.Comprobantes(0).Mensajes(0).Mensaje.ToString

        End If
        conexionEstado.Actualizar(tabla, "estado_3 ='" & Replace(estado3, "'", "''") & "', estado_4 ='" & Replace(estado4, "'", "''") & "'", "ComprobantevId = " & idsri)
        conexionEstado.conexion.Close()
    End Sub
    ''' <summary>
    ''' Emails the PDF and signed XML for a sales voucher, always reading ComprobanteVenta whatever
    ''' radio button is checked. Any exception in the lookups, attachments or sending is shown in a
    ''' message box and not rethrown.
    ''' </summary>
    Public Sub enviapdf(idcompro As String)
        Try

            conexion.consultatext("SELECT * FROM ComprobanteVenta where ComprobantevId = '" & Replace(idcompro, "'", "''") & "'")
            ' Implicit conversion to String; a null ClienteId throws, and the catch below reports
            ' it.
            Dim idCliente As String = conexion.dr("ClienteId")
            Dim claveAcceso As String = conexion.dr("Docsri").ToString

            conexion.conexion.Close()

            conexion.consultatext("SELECT * FROM Clientes where ClienteId = '" & Replace(idCliente, "'", "''") & "'")
            Dim correo As String = conexion.dr("ClienteEmail").ToString

            conexion.conexion.Close()

            ' Nothing is sent when the customer's address equals the sending account's own address
            ' or is empty.
            If correo = "facturacion@empresa.example" Then
            ElseIf correo = "" Then

            Else


                ' These paths must match where generapdf and firmarFactura wrote their files;
                ' creating an Attachment on a missing file throws into the catch.
                Dim archivoPDF As String = "C:\" & carpet.carpeta & "\pdf\" & claveAcceso & ".pdf"
                Dim archivoXML As String = "C:\" & carpet.carpeta & "\documentosfirmados\" & claveAcceso & ".xml"
                ' Adjuntar los archivos
                Dim pdfAttachment As New System.Net.Mail.Attachment(archivoPDF)
                Dim xmlAttachment As New System.Net.Mail.Attachment(archivoXML)


                ' Configurar y enviar el correo electrónico
                Dim correoAuto As New System.Net.Mail.MailMessage()
                correoAuto.From = New System.Net.Mail.MailAddress("facturacion@empresa.example")
                ' Subject and body take their texts from Form1's labels at the moment of sending.
                correoAuto.Subject = Form1.Label6.Text + " Archivos XML Validados  usuario " + Form1.Label1.Text
                correoAuto.To.Add(correo)
                correoAuto.Attachments.Add(pdfAttachment)
                correoAuto.Attachments.Add(xmlAttachment)
                correoAuto.Body = "Factura de: " + Form1.Label6.Text + ". Este es un correo electrónico enviado automáticamente y NO ES SPAM. Por favor no responderlo y no marcarlo como SPAM. Este medio es solo para notificar las facturas generadas del sistema. Copyright Empresa Ejemplo 2020, All rights" & ChrW(160) & "reserved."


                ' Port 587 with EnableSsl, authenticating as the sending account with a password
                ' read from application settings.
                Dim smtp As New System.Net.Mail.SmtpClient()
                smtp.Host = "smtp.gmail.com"
                smtp.Port = 587
                smtp.EnableSsl = True
                smtp.Credentials = New System.Net.NetworkCredential("facturacion@empresa.example", My.Settings.CorreoFacturacionClave)
                smtp.Send(correoAuto)
            End If
        Catch ex As Exception
            ' The user sees the message, and the caller gets no sign that the mail was not sent.
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
