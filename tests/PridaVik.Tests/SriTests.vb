Imports System.IO
Imports System.Xml

''' <summary>The SRI electronic invoice of a saved sale, through ejecucionSRI's own steps.</summary>
Public Class SriTests
    Implements IDisposable

    ''' <summary>
    ''' Collects the texts of the dialogs raised during a test in Textos. AlAbrir sets how the next
    ''' opened dialog is answered.
    ''' </summary>
    Private ReadOnly dialogos As New Dialogos
    Private ReadOnly principal As PridaVik.Form1

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own dialog record and its
    ''' own main form, and Dispose releases both.
    ''' </summary>
    Public Sub New()
        ApuntarSri()
        principal = Entrar()
    End Sub

    ''' <summary>A sale invoice of the given products, saved without SRI; returns its ejecucionSRI.</summary>
    Private Function Documento(ParamArray productos As String()) As PridaVik.ejecucionSRI
        ' Only the sale's number comes back, so its id is looked up by that number in
        ' ComprobanteVenta.
        Dim numero = Vender(principal, "No imprimir", productos)
        Dim sri As New PridaVik.ejecucionSRI With {.idsri = CInt(Valor("SELECT ComprobantevId FROM ComprobanteVenta WHERE ComprobantevNumero = '" & numero & "'"))}
        principal.RadioButton5.Checked = True
        Return sri
    End Function

    ''' <summary>Saves the document of that menu item to CONSUMIDOR FINAL, without printing; returns its number.</summary>
    Private Function Guardar(menu As ToolStripMenuItem, ParamArray productos As String()) As String
        ' The menu click puts the new Crearfac in PanelContenido.Tag. Its Label16 already shows
        ' the number the document is saved under, and callers use that number to find the saved
        ' row.
        menu.PerformClick()
        Dim documento = CType(principal.PanelContenido.Tag, PridaVik.Crearfac)
        Dim numero = documento.Label16.Text
        documento.MetroComboBox3.Text = "No imprimir"
        documento.TextBox1.Text = "9999999999"
        Tecla(documento.TextBox1, ChrW(Keys.Enter))
        For Each codigo In productos
            EscribirNueva(documento.DataGridView1, 0, codigo)
        Next
        Clic(documento.IconButton7)
        Return numero
    End Function

    ''' <summary>
    ''' Docsri holds the 49-digit access key. The tests also use it as the file name of the signed
    ''' XML and of the PDF.
    ''' </summary>
    Private Function Clave(sri As PridaVik.ejecucionSRI) As String
        Return Valor("SELECT Docsri FROM ComprobanteVenta WHERE ComprobantevId = " & sri.idsri)
    End Function

    Private Function Nuevo(precio As String, iva As String) As String
        ' A random suffix gives each test a product of its own, so its stock starts at the 10
        ' units set here.
        Dim codigo = "S" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Producto(codigo, precio, iva, 10)
        Return codigo
    End Function

    <Fact>
    Public Sub ClaveDeAccesoLlevaSuDigitoVerificador()
        Dim sri = Documento(Nuevo("4.00", "0.00"))
        sri.calculomod11("2")
        Dim clave = Me.Clave(sri)
        Assert.Matches("^[0-9]{49}$", clave)
        ' Recomputes the check digit: the first 48 digits are weighted 2 to 7 from the right,
        ' going back to 2 after 7.
        Dim suma = 0, peso = 2
        For i = 47 To 0 Step -1
            suma += CInt(clave(i).ToString()) * peso
            peso = If(peso = 7, 2, peso + 1)
        Next
        ' Mod binds tighter than minus, so digito runs from 1 to 11. A remainder of 0 gives 11,
        ' which maps to 0, and a remainder of 1 gives 10, which maps to 1.
        Dim digito = 11 - suma Mod 11
        Assert.Equal(If(digito = 11, 0, If(digito = 10, 1, digito)), CInt(clave(48).ToString()))
    End Sub

    ''' <summary>
    ''' The cases sell a 12.00-rate product, a 0.00-rate product, and both. The codigoPorcentaje
    ''' totals must then read 4, 0, and 0,4 in that order.
    ''' </summary>
    <Theory>
    <InlineData("12.00", Nothing, "4")>
    <InlineData(Nothing, "0.00", "0")>
    <InlineData("12.00", "0.00", "0,4")>
    Public Sub XmlFirmadoConSusImpuestos(gravado As String, cero As String, porcentajes As String)
        Dim productos As New List(Of String)
        If gravado IsNot Nothing Then productos.Add(Nuevo("11.50", gravado))
        If cero IsNot Nothing Then productos.Add(Nuevo("2.00", cero))
        Dim sri = Documento(productos.ToArray())
        ' The 0.50 discount is written to the stored detail rows after saving, so each XML line
        ' total must come out reduced by it.
        Call New PridaVik.Conexion().insertar("UPDATE DetalleVenta SET DetallevDescuento = 0.50 WHERE ComprobantevId = " & sri.idsri)
        sri.calculomod11("2")
        sri.GetXmlFactura()
        Dim firmado As New XmlDocument
        ' The signed file under documentosfirmados, named by the access key, is checked rather
        ' than the return value.
        firmado.Load("C:\TELLAREX\documentosfirmados\" & Clave(sri) & ".xml")
        Dim codigos = firmado.SelectNodes("/factura/infoFactura/totalConImpuestos/totalImpuesto/codigoPorcentaje").Cast(Of XmlNode)().Select(Function(n) n.InnerText)
        Assert.Equal(porcentajes, String.Join(",", codigos))
        Assert.Equal(productos.Count, firmado.SelectNodes("/factura/detalles/detalle").Count)
        For Each detalle As XmlNode In firmado.SelectNodes("/factura/detalles/detalle")
            ' The invariant culture is used here, so the signed XML must write decimals with a
            ' dot.
            Dim valor = Function(nombre As String) Decimal.Parse(detalle(nombre).InnerText, Globalization.CultureInfo.InvariantCulture)
            Assert.Equal(valor("cantidad") * valor("precioUnitario") - valor("descuento"), valor("precioTotalSinImpuesto"), 2)
            Assert.Equal(detalle("precioTotalSinImpuesto").InnerText, detalle.SelectSingleNode("impuestos/impuesto/baseImponible").InnerText)
        Next
    End Sub

    <Fact>
    Public Sub XmlConEncabezadoDadoLlevaSusDetalles()
        Dim sri = Documento(Nuevo("2.00", "0.00"))
        sri.calculomod11("2")
        Dim p12 = Valor("SELECT Dfeubicacionarchivop12 FROM Tbdatosfacturacionelectronicas WHERE FkEmpresa = 1")
        Dim contrasena = Valor("SELECT Dfecontrasena FROM Tbdatosfacturacionelectronicas WHERE FkEmpresa = 1")
        ' Builds the XML directly from fixed header values, the company's certificate path and
        ' password, and DetalleVenta as the detail table.
        Dim xml = sri.GenerarXmlFactura("001-001-000000001", "01", "15/12/2026", "2.00", "0.00", "2.00", "0.00", "2.00", "DUEÑO", "EMPRESA DEMO", "Quito", "SI",
                                        "9999999999", "CONSUMIDOR FINAL", "Quito", "", Clave(sri), sri.idsri, "DetalleVenta", p12, contrasena)
        Dim detalle = xml.SelectSingleNode("/factura/detalles/detalle")
        ' Replacing the comma lets the check pass whether the builder writes 2.00 or 2,00.
        Assert.Equal("2.00", detalle("precioTotalSinImpuesto").InnerText.Replace(",", "."))
        Assert.Equal(detalle("precioTotalSinImpuesto").InnerText, detalle.SelectSingleNode("impuestos/impuesto/baseImponible").InnerText)
    End Sub

    <Fact>
    Public Sub IdentificacionDeOtroLargoNoSeFirma()
        Dim sri = Documento(Nuevo("2.00", "0.00"))
        Dim cx As New PridaVik.Conexion
        ' An eight-character identification that starts with a letter fits neither the 10-digit
        ' nor the 13-digit form. So GetXmlFactura must return Nothing, show the error text and
        ' write no signed file.
        cx.insertar("INSERT INTO Clientes (ClienteCiruc, ClienteNombre, ClienteEstado) VALUES ('A1234567', 'CLIENTE EXTRANJERO', 'act')")
        ' MAX picks the row just inserted, since earlier runs leave clients with the same
        ' identification.
        cx.insertar("UPDATE ComprobanteVenta SET ClienteId = " & Valor("SELECT MAX(ClienteId) FROM Clientes WHERE ClienteCiruc = 'A1234567'") & " WHERE ComprobantevId = " & sri.idsri)
        sri.calculomod11("2")
        Assert.Null(sri.GetXmlFactura())
        Assert.Contains("el numero de cedula o ruc son incorrectos", dialogos.Textos)
        Assert.False(File.Exists("C:\TELLAREX\documentosfirmados\" & Clave(sri) & ".xml"))
    End Sub

    <Fact>
    Public Sub NotaDeDebitoAutorizadaQuedaEnSuTabla()
        ' The debit note's id comes from ComprobanteNotaDebito, and the same ejecucionSRI steps
        ' then record their states in that table.
        Dim numero = Guardar(principal.NotaDebitoToolStripMenuItem, Nuevo("3.00", "0.00"))
        Dim sri As New PridaVik.ejecucionSRI With {.idsri = CInt(Valor("SELECT ComprobantevId FROM ComprobanteNotaDebito WHERE ComprobantevNumero = '" & numero & "'"))}
        sri.calculomod11("2")
        sri.GetXmlFactura()
        sri.autorizacion()
        sri.autorizaono()
        Assert.Equal("RECIBIDA", Valor("SELECT estado_2 FROM ComprobanteNotaDebito WHERE ComprobantevId = " & sri.idsri))
        Assert.Equal("AUTORIZADO", Valor("SELECT estado_3 FROM ComprobanteNotaDebito WHERE ComprobantevId = " & sri.idsri))
    End Sub

    <Fact>
    Public Sub FacturaConSriYCorreoDesdeElGuardado()
        ' Counting the files in the mail folder first lets the test pick out only the message this
        ' sale produces.
        Dim correo = Environment.GetEnvironmentVariable("PRIDAVIK_CORREO")
        Dim antes = Directory.GetFiles(correo).Length
        ' Here the save itself runs the SRI chain, the PDF and the mail. The test makes no
        ' ejecucionSRI call.
        Dim numero = Vender(principal, "No imprimir", True, Nuevo("11.50", "12.00"))
        Dim id = Valor("SELECT ComprobantevId FROM ComprobanteVenta WHERE ComprobantevNumero = '" & numero & "'")
        Assert.Equal("RECIBIDA", Valor("SELECT estado_2 FROM ComprobanteVenta WHERE ComprobantevId = " & id))
        Assert.Equal("AUTORIZADO", Valor("SELECT estado_3 FROM ComprobanteVenta WHERE ComprobantevId = " & id))
        Dim clave = Valor("SELECT Docsri FROM ComprobanteVenta WHERE ComprobantevId = " & id)
        Assert.True(File.Exists("C:\TELLAREX\pdf\" & clave & ".pdf"))
        ' Skipping the earlier count after sorting by write time relies on older mails having
        ' older timestamps.
        Dim mensajes = Directory.GetFiles(correo).OrderBy(Function(f) File.GetLastWriteTime(f)).Skip(antes).ToList()
        Assert.Single(mensajes)
        Dim mensaje = File.ReadAllText(mensajes(0))
        Assert.Contains("To: consumidor.final@correo.example", mensaje)
        Assert.Contains(clave & ".pdf", mensaje)
        Assert.Contains(clave & ".xml", mensaje)
        Assert.Empty(dialogos.Textos)
    End Sub

    <Fact>
    Public Sub NotaDeVentaPasaAFacturaYSeEnviaAlSri()
        Dim productos = {Nuevo("11.50", "12.00"), Nuevo("2.00", "0.00")}
        Dim numeroNota = Guardar(principal.NotaVentaToolStripMenuItem, productos)
        Dim total = Valor("SELECT ComprobantevTotal FROM ComprobanteNota WHERE ComprobantevNumero = '" & numeroNota & "'")
        ' The invoice form is opened only to read the next invoice number, which the converted
        ' invoice must take.
        principal.FacturaToolStripMenuItem.PerformClick()
        Dim siguiente = CType(principal.PanelContenido.Tag, PridaVik.Crearfac).Label16.Text

        ' A number with no note behind it must raise only the not-found message.
        dialogos.AlAbrir = Escribe("001-001-999999999")
        principal.NotaVentaAFacturaToolStripMenuItem.PerformClick()
        Assert.Equal({"No existe la nota de venta."}, dialogos.Textos)
        dialogos.AlAbrir = Escribe(numeroNota)
        principal.NotaVentaAFacturaToolStripMenuItem.PerformClick()
        Dim fac = CType(principal.PanelContenido.Tag, PridaVik.Crearfac)
        Assert.Equal(siguiente, fac.Label16.Text)
        Assert.Equal("CONSUMIDOR FINAL", fac.TextBox2.Text)
        ' The grid rows, without the empty new row, must list the note's product codes in order.
        Assert.Equal(productos, fac.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        ' Checking CheckBox2 before saving is what sends the invoice to the SRI, as estado_3 shows
        ' afterwards.
        Assert.True(fac.CheckBox2.Enabled)
        fac.CheckBox2.Checked = True
        Clic(fac.IconButton7)

        Dim id = Valor("SELECT ComprobantevId FROM ComprobanteVenta WHERE ComprobantevNumero = '" & siguiente & "'")
        Assert.Equal(total, Valor("SELECT ComprobantevTotal FROM ComprobanteVenta WHERE ComprobantevId = " & id))
        Assert.Equal("2", Valor("SELECT COUNT(*) FROM DetalleVenta WHERE ComprobantevId = " & id))
        Assert.Equal("AUTORIZADO", Valor("SELECT estado_3 FROM ComprobanteVenta WHERE ComprobantevId = " & id))
        For Each codigo In productos
            ' From the 10 units Nuevo sets, 9.00 means stock fell once across the note and the
            ' invoice made from it.
            Assert.Equal("9.00", Valor("SELECT ProductoCantidad FROM Productos WHERE ProductoCod = '" & codigo & "'").Replace(",", "."))
        Next
        ' The only dialog is the earlier not-found message. Conversion and saving add none.
        Assert.Single(dialogos.Textos)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogos.Dispose()
        principal.Close()
    End Sub

End Class
