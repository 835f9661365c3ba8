Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>Receipts of a saved sale invoice: the three page layouts, and printing to the PDF printer.</summary>
Public Class ImpresionTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance starts logged in. xUnit builds a new instance for each test and theory
    ''' row.
    ''' </summary>
    Private principal As PridaVik.Form1 = Entrar()
    Private ReadOnly dialogos As New Dialogos
    ''' <summary>
    ''' "I" plus four hex characters gives a product code unique to this test instance.
    ''' </summary>
    Private ReadOnly codigo As String = "I" & Guid.NewGuid().ToString("N").Substring(0, 4)

    <Theory>
    <InlineData(GetType(PridaVik.PDF58mm), 2)>
    <InlineData(GetType(PridaVik.PDF80mm), 2)>
    <InlineData(GetType(PridaVik.PDFA4), 3)>
    Public Sub CadaFormatoDibujaLaFacturaEnSusPaginas(formato As Type, esperadas As Integer)
        Dim numero = Vender(principal, "No imprimir", codigo)
        ' 82 lines: two pages of 41 on the receipts, and 32 + 32 + 18 in A4's item box.
        Dim cx As New PridaVik.Conexion
        Dim id = Valor("SELECT ComprobantevId FROM ComprobanteVenta WHERE ComprobantevNumero = '" & numero & "'")
        For i = 2 To 82
            cx.insertar("INSERT INTO DetalleVenta (ProductoId, ComprobantevId, DetallevCantidad, DetallevValor, DetallevEstado, DetallevDescuento, DetallevTotal, DetallevDescuentoporc)
SELECT TOP 1 ProductoId, ComprobantevId, DetallevCantidad, DetallevValor, DetallevEstado, DetallevDescuento, DetallevTotal, DetallevDescuentoporc FROM DetalleVenta WHERE ComprobantevId = " & id)
        Next
        ' The page layout type varies by theory row, so its public fields are filled by
        ' reflection. They name the invoice number, its column and the header and detail tables to
        ' read.
        Dim pagina = Activator.CreateInstance(formato)
        formato.GetField("dato").SetValue(pagina, numero)
        formato.GetField("datocolumna").SetValue(pagina, "ComprobantevNumero")
        formato.GetField("datotabla").SetValue(pagina, "ComprobanteVenta")
        formato.GetField("Detalle_v_n").SetValue(pagina, "DetalleVenta")
        ' PreviewPrintController renders pages into memory, so no printer is needed and
        ' GetPreviewPageInfo can count the pages.
        Dim documento As New PrintDocument With {.PrintController = New PreviewPrintController}
        ' The private page handler is bound straight to this document, so only the drawing code
        ' runs.
        Dim dibujar = formato.GetMethod("print_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance)
        AddHandler documento.PrintPage, DirectCast([Delegate].CreateDelegate(GetType(PrintPageEventHandler), pagina, dibujar), PrintPageEventHandler)
        documento.Print()
        Dim paginas = CType(documento.PrintController, PreviewPrintController).GetPreviewPageInfo()
        Assert.Equal(esperadas, paginas.Length)
        ' The dv of the private conexion field holds the rows the layout read. A count of 82
        ' proves every detail line was loaded.
        Dim lineas = CType(formato.GetField("conexion", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pagina), PridaVik.Conexion).dv
        Assert.Equal(82, lineas.Count)
        Assert.Equal(Valor("SELECT ProductoId FROM Productos WHERE ProductoCod = '" & codigo & "'"), lineas(0).Row(0).ToString())
        ' Drawing must not show any message.
        Assert.Empty(dialogos.Textos)
    End Sub

    <Fact>
    Public Sub SinVistaPreviaSeImprimeEnPdf()
        ' The sale is made with the "Punto Venta 80mm" format. The captured output must carry the
        ' company name, the consumer id and the product.
        Dim texto = Impreso(Sub() Vender(principal, "Punto Venta 80mm", codigo))
        Assert.Contains("EMPRESA DEMO", texto)
        Assert.Contains("9999999999", texto)
        Assert.Contains("Producto " & codigo, texto)
    End Sub

    <Fact>
    Public Sub ReimprimirTrasEntrarImprimeLaFactura()
        Dim numero = Vender(principal, "No imprimir", codigo)
        ' Closes and logs in again so the reprint runs in a fresh session.
        principal.Close()
        principal = Entrar()
        ' Supplies the invoice number to the window the reprint command opens.
        dialogos.AlAbrir = Escribe(numero)
        principal.ReimprimirToolStripMenuItem.PerformClick()
        Assert.True(principal.RadioButton5.Checked)
        Dim impresion = Application.OpenForms.OfType(Of PridaVik.visualimpresionfact)().Single()
        impresion.ComboBox1.Text = ""
        Clic(impresion.IconButton1)
        ' An empty format is refused with exactly one message, and the window stays open.
        Assert.Equal({"Seleccione un formato de hoja"}, dialogos.Textos)
        Assert.False(impresion.IsDisposed)
        dialogos.Textos.Clear()
        impresion.ComboBox1.Text = "Formato A4"
        impresion.CheckBox1.Checked = False
        ' With "Formato A4" chosen, the captured output must contain the invoice number.
        Assert.Contains(numero, Impreso(Sub() Clic(impresion.IconButton1)))
        Assert.Empty(dialogos.Textos)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogos.Dispose()
        principal.Close()
    End Sub

End Class
