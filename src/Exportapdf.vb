' Writes the rows of a DataGridView to a PDF price list at a fixed path, with a centered logo at
' the top. exporta creates and opens the document, draws the logo, then lets ExportarDatosPDF add
' the title, date and table before closing it. ExportarDatosPDF needs a document that is already
' open, and GetColumnasSize supplies the relative column widths. Any exception is shown in a
' message box.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports iTextSharp.text.xml
Imports System.Drawing.Imaging

Public Class Exportapdf
    Public Sub exporta(datagrid1 As DataGridView, columimagen As Integer, pictureBox1 As PictureBox)
        Try
            Dim doc As New Document(PageSize.A4, 10, 10, 30, 20)
            Dim rutaReporte = "C:\TELLAREX\catalogo\Reporte.pdf"
            ' FileMode.Create replaces any earlier report at this path.
            Dim fs As FileStream = New FileStream(rutaReporte, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            PdfWriter.GetInstance(doc, fs)

            doc.Open()
            AddLogoToDocument(doc, pictureBox1)
            ExportarDatosPDF(doc, datagrid1, columimagen)
            doc.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub AddLogoToDocument(document As Document, pictureBox1 As PictureBox)
        Dim logo As iTextSharp.text.Image
        logo = iTextSharp.text.Image.GetInstance(pictureBox1.Image, ImageFormat.Png)
        logo.ScaleToFit(240, 240)

        ' Centres the logo: on an A4 page 595 points wide, a logo scaled to 240 wide starts at x =
        ' 177.5, and its bottom sits 170 points below the top edge.
        Dim logoX As Single = (document.PageSize.Width - logo.ScaledWidth) / 2
        logo.SetAbsolutePosition(logoX, document.PageSize.Height - 170)
        document.Add(logo)
    End Sub
    Public Sub ExportarDatosPDF(document As Document, datagrid1 As DataGridView, columimagen As Integer)
        Dim pdfTable As PdfPTable = New PdfPTable(datagrid1.ColumnCount)
        pdfTable.DefaultCell.Padding = 2
        Dim columnWidths = GetColumnasSize(datagrid1)
        pdfTable.SetWidths(columnWidths)
        pdfTable.WidthPercentage = 95
        pdfTable.DefaultCell.BorderWidth = 1
        pdfTable.DefaultCell.HorizontalAlignment = Element.ALIGN_LEFT

        Dim p3 As Paragraph
        ' The absolutely positioned logo takes no space in the text flow, so this blank paragraph
        ' and the title's leading line breaks move the text below it.
        p3 = New Paragraph(" ", New Font(Font.FontFamily.COURIER, 20))
        document.Add(p3)

        Dim NomReporte As Paragraph
        NomReporte = New Paragraph(vbCrLf & vbCrLf & vbCrLf + "LISTADO DE PRECIOS " + Form1.Label6.Text, New Font(Font.FontFamily.HELVETICA, 20))
        NomReporte.SpacingAfter = 10
        document.Add(NomReporte)

        Dim p1 As Paragraph
        p1 = New Paragraph("", New Font(Font.FontFamily.HELVETICA, 14))

        Dim _fecha = DateTime.Now
        Dim Fecha As Paragraph
        Fecha = New Paragraph("Fecha: " + _fecha.ToLongDateString, New Font(Font.FontFamily.HELVETICA, 14))

        Dim espacio As Paragraph
        espacio = New Paragraph(" ", New Font(Font.FontFamily.HELVETICA, 14))

        ' Agregar encabezados de columna al PDF
        For i As Integer = 0 To datagrid1.ColumnCount - 1
            pdfTable.AddCell(datagrid1.Columns(i).HeaderText)
        Next
        ' The first row of cells, the column headers, repeats on every page the table spans.
        pdfTable.HeaderRows = 1
        pdfTable.DefaultCell.BorderWidth = 1

        ' Agregar datos del DataGridView al PDF
        ' The grid's blank new row, when it has one, is not exported.
        For i As Integer = 0 To datagrid1.RowCount - If(datagrid1.AllowUserToAddRows, 2, 1)
            For j As Integer = 0 To datagrid1.ColumnCount - 1
                ' The value in this column goes to Image.GetInstance instead of being written as
                ' text.
                If j = columimagen Then
                    Dim img As Image = Image.GetInstance(datagrid1.Item(columimagen, i).Value)
                    pdfTable.AddCell(img)
                Else
                    pdfTable.AddCell(datagrid1.Item(j, i).Value.ToString)
                End If
            Next
            pdfTable.CompleteRow()
        Next
        document.Add(p1)
        document.Add(Fecha)
        document.Add(espacio)
        document.Add(pdfTable)
    End Sub
    Public Function GetColumnasSize(dg As DataGridView) As Single()
        ' Pixel widths act as relative weights, since SetWidths scales them to the table's 95%
        ' width: columns 100 and 300 pixels wide get a quarter and three quarters.
        Dim values = New Single(dg.ColumnCount - 1) {}
        For i As Integer = 0 To dg.ColumnCount - 1
            values(i) = CSng(dg.Columns(i).Width)
        Next
        Return values
    End Function
End Class
