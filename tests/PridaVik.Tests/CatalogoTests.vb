Imports System.IO
Imports System.Drawing
Imports ClosedXML.Excel

''' <summary>The price-list catalogue of a company of two products with pictures, and the price label.</summary>
Public Class CatalogoTests
    Implements IDisposable

    ''' <summary>
    ''' Answers every message box with OK and records its text from construction until Dispose, so
    ''' the assertions can read the messages shown.
    ''' </summary>
    Private ReadOnly dialogos As New Dialogos
    ''' <summary>
    ''' Set only by Catalogo, so it stays Nothing in EtiquetaSeImprime; Dispose checks it before
    ''' closing.
    ''' </summary>
    Private principal As PridaVik.Form1

    ''' <summary>Opens the catalogue of a new company holding two products with pictures, in the layout of that button.</summary>
    Private Function Catalogo(layout As Func(Of PridaVik.diseño_factura, Button)) As PridaVik.diseño_factura
        ' A random six-character suffix gives each run a company of its own; EmpresaNueva logs in
        ' to it, so the products and pictures below go to that company.
        principal = EmpresaNueva(Entrar(), "CATALOGO " & Guid.NewGuid().ToString("N").Substring(0, 6), dialogos)
        Dim cx As New PridaVik.Conexion
        For Each codigo In {"CAT1", "CAT2"}
            Producto(codigo, "2.50", "0.00", 5)
            ' A 40 by 30 picture filled red for CAT1 and blue for CAT2 is saved as PNG bytes and
            ' passed to the insert as the @foto parameter.
            Using imagen As New Bitmap(40, 30), flujo As New MemoryStream()
                Using g = Graphics.FromImage(imagen)
                    g.Clear(If(codigo = "CAT1", Color.Red, Color.Blue))
                End Using
                imagen.Save(flujo, Imaging.ImageFormat.Png)
                cx.insertar2("INSERT INTO imagen_producto (codigo_producto, imagen) VALUES ('" & codigo & "', @foto)", flujo.ToArray())
                ' The same Conexion serves both products, so its connection is closed after each
                ' picture.
                cx.conexion.Close()
            End Using
        Next
        principal.CatalogoToolStripMenuItem.PerformClick()
        ' The menu shows the catalogue in PanelContenido and keeps the screen in its Tag, which is
        ' read back here.
        Dim pantalla = CType(principal.PanelContenido.Tag, PridaVik.diseño_factura)
        Clic(layout(pantalla))
        Return pantalla
    End Function

    <Fact>
    Public Sub ListaDePreciosEnExcel()
        Dim catalogo = Me.Catalogo(Function(p) p.Button6)
        ' One row for each of the two products inserted by Catalogo.
        Assert.Equal(2, catalogo.DataGridView1.Rows.Count)
        Clic(catalogo.IconButton3)
        Using libro As New XLWorkbook("C:\TELLAREX\catalogo\LISTA_DE_PRECIOS.xlsx")
            Dim hoja = libro.Worksheet(1)
            Assert.Equal("Secuencial", hoja.Cell(2, 1).GetString())
            Assert.Equal("Total", hoja.Cell(2, 8).GetString())
            ' Row 2 holds the headers and products start at row 3, numbered from 0001.
            Assert.Equal("0001", hoja.Cell(3, 1).GetString())
            Assert.Equal("CAT1", hoja.Cell(3, 2).GetString())
            Assert.Equal("Producto CAT2", hoja.Cell(4, 3).GetString())
            ' Each Total cell is a formula that multiplies column G by column D of its own row.
            Assert.Equal("G3*D3", hoja.Cell(3, 8).FormulaA1)
            Assert.Equal("G4*D4", hoja.Cell(4, 8).FormulaA1)
            Assert.Equal(2, hoja.Pictures.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CatalogoEnPdfOptimizadoYMarcado()
        ' The PDF export reads the pictures from column 4, where Button4 and Button5 place them.
        Dim catalogo = Me.Catalogo(Function(p) p.Button5)
        ' The old files are deleted so that the pages counted below come from this export and not
        ' from an earlier run.
        For Each archivo In {"Reporte.pdf", "Reporte2.pdf", "Reporte3.pdf"}
            File.Delete("C:\TELLAREX\catalogo\" & archivo)
        Next
        Clic(catalogo.IconButton2)
        Assert.Contains("Documento PDF modificado correctamente.", dialogos.Textos)
        Dim paginas As New List(Of Integer)
        For Each archivo In {"Reporte.pdf", "Reporte2.pdf", "Reporte3.pdf"}
            Using pdf = PdfSharpCore.Pdf.IO.PdfReader.Open("C:\TELLAREX\catalogo\" & archivo, PdfSharpCore.Pdf.IO.PdfDocumentOpenMode.Import)
                paginas.Add(pdf.PageCount)
            End Using
        Next
        ' All three files must have as many pages as the first one.
        Assert.Equal({paginas(0), paginas(0), paginas(0)}, paginas)
        Dim texto = TextoPdf("C:\TELLAREX\catalogo\Reporte.pdf")
        Assert.Contains("LISTADO DE PRECIOS " & principal.Label6.Text, texto)
        Assert.Contains("Producto CAT1", texto)
        Assert.Contains("Producto CAT2", texto)
    End Sub

    <Fact>
    Public Sub EtiquetaSeImprime()
        ' The label's picture is the Code 128 barcode built for A12345B.
        Dim etiqueta As New PridaVik.Etiqueta("LAPIZ HB", "LAP01", "0.50", CType(PridaVik.Codigos.codigo128("A12345B", True), Image))
        Dim impresion As New PridaVik.ImpresionEtiqueta(etiqueta)
        ' Impreso runs the print and returns the text of the PDF that cups-pdf makes of it.
        Dim texto = Impreso(AddressOf impresion.Print)
        Assert.Contains("LAPIZ HB", texto)
        Assert.Contains("$0.50", texto)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogos.Dispose()
        If principal IsNot Nothing Then principal.Close()
        Dim sesion = PridaVik.My.MyProject.Forms.Sesion
        ' Queries made through Conexion go to the company selected in the login window, so
        ' selecting EMPRESA DEMO again returns the next tests to it.
        sesion.ComboBox1.SelectedIndex = sesion.ComboBox1.FindStringExact("EMPRESA DEMO")
    End Sub

End Class
