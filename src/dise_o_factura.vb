Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Bitmap
Imports Aspose.Pdf.Annotations
Imports Aspose.Pdf

Public Class diseño_factura
    Dim conexion As New Conexion
    ''' <summary>
    ''' Position of the imagen column in the Button4 and Button5 layouts. Button6 moves it to 5 and
    ''' uses that literal instead.
    ''' </summary>
    Dim columimagen As Integer = 4
    Private Sub diseño_factura_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Returns each column's pixel width in grid order, hidden columns included. An empty grid
    ''' gives an empty array.
    ''' </summary>
    Function GetColumnasSize(dg As DataGridView) As Single()
        Dim values As Single() = New Single(dg.ColumnCount - 1) {}
        For i As Integer = 0 To dg.ColumnCount - 1
            values(i) = CSng(dg.Columns(i).Width)
        Next
        Return values
    End Function
    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        Dim catalogo As New Exportapdf
        catalogo.exporta(DataGridView1, columimagen, PictureBox2)

        ' The three PDF steps chain through files: Reporte.pdf is compressed into Reporte2.pdf,
        ' which is then stamped into Reporte3.pdf. Each step needs the previous file on disk at
        ' these paths.
        Dim inputPdf As New Aspose.Pdf.Document("C:\TELLAREX\catalogo\Reporte.pdf")

        Dim options As New Optimization.OptimizationOptions()
        options.ImageCompressionOptions.CompressImages = True
        options.ImageCompressionOptions.ImageQuality = 10 ' Calidad de imagen (0-100, donde 0 es la máxima compresión y 100 es la máxima calidad)

        inputPdf.OptimizeResources(options)
        inputPdf.Save("C:\TELLAREX\catalogo\Reporte2.pdf")

        Dim inputFile As String = "C:\TELLAREX\catalogo\Reporte2.pdf"
        Dim outputFile As String = "C:\TELLAREX\catalogo\Reporte3.pdf"

        Try
            Using pdfReader As New iTextSharp.text.pdf.PdfReader(inputFile)
                Using fileStream As New FileStream(outputFile, FileMode.Create)
                    Using pdfStamper As New iTextSharp.text.pdf.PdfStamper(pdfReader, fileStream)
                        Dim numPages As Integer = pdfReader.NumberOfPages
                        ' iText page numbers start at 1, so the loop runs from 1 to NumberOfPages
                        ' inclusive.
                        For pageNumber As Integer = 1 To numPages
                            ' GetOverContent draws above the existing page content, so the white
                            ' text covers whatever lies under it.
                            Dim cb As iTextSharp.text.pdf.PdfContentByte = pdfStamper.GetOverContent(pageNumber)
                            cb.SetRGBColorFill(255, 255, 255) ' Color blanco

                            cb.BeginText()

                            ' Establecer la fuente y el tamaño del texto
                            cb.SetFontAndSize(iTextSharp.text.pdf.BaseFont.CreateFont(), 20)

                            ' Agregar texto en la parte superior de la página
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "**************************************" & pageNumber, 0, 820, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "======================================" & pageNumber, 0, 820, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@" & pageNumber, 0, 820, 0)

                            ' Each string is drawn six times, one point further right and up per
                            ' pass, from (0,820) to (5,825) in points from the bottom-left corner.
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "**************************************" & pageNumber, 1, 821, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "======================================" & pageNumber, 1, 821, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@" & pageNumber, 1, 821, 0)

                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "**************************************" & pageNumber, 2, 822, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "======================================" & pageNumber, 2, 822, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@" & pageNumber, 2, 822, 0)

                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "**************************************" & pageNumber, 3, 823, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "======================================" & pageNumber, 3, 823, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@" & pageNumber, 3, 823, 0)

                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "**************************************" & pageNumber, 4, 824, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "======================================" & pageNumber, 4, 824, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@" & pageNumber, 4, 824, 0)

                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "**************************************" & pageNumber, 5, 825, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "======================================" & pageNumber, 5, 825, 0)
                            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@" & pageNumber, 5, 825, 0)
                            cb.EndText()
                        Next

                        ' Closing the stamper writes the result into fileStream, so it has to
                        ' happen before that stream's Using ends.
                        pdfStamper.Close()
                    End Using
                End Using

                pdfReader.Close()
            End Using

            MessageBox.Show("Documento PDF modificado correctamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Only a stamped file is opened.
            System.Diagnostics.Process.Start(outputFile)

        Catch ex As Exception
            MessageBox.Show($"Error al modificar el PDF: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub IconPictureBox4_Click(sender As Object, e As EventArgs) Handles IconPictureBox4.Click
        ' The text is read before removal, because removing the item clears the selection.
        Dim elemento As String = ListBox1.Text

        If ListBox1.SelectedIndex >= 0 Then
            ' Agregar el elemento al ListBox2 y eliminarlo del ListBox1
            ListBox2.Items.Add(elemento)
            ListBox1.Items.Remove(ListBox1.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Items moved back are appended at the end, so ListBox1's original order is not restored.
    ''' </summary>
    Private Sub IconPictureBox5_Click(sender As Object, e As EventArgs) Handles IconPictureBox5.Click
        Dim elemento As String = ListBox2.Text

        If ListBox2.SelectedIndex >= 0 Then
            ' Agregar el elemento al ListBox1 y eliminarlo del ListBox2
            ListBox1.Items.Add(elemento)
            ListBox2.Items.Remove(ListBox2.SelectedItem)
        End If
    End Sub

    Private Sub IconPictureBox10_Click(sender As Object, e As EventArgs) Handles IconPictureBox10.Click
        ' Only an empty name is rejected, so repeated names are added again. Upper casing and the
        ' 30-character limit come from MetroTextBox1's settings.
        If MetroTextBox1.Text = "" Then
            MessageBox.Show("Agregue el nombre de la columna a adicionar")
        Else
            ListBox2.Items.Add(MetroTextBox1.Text)
            MetroTextBox1.Clear()

        End If
    End Sub

    Private Sub IconButton3_Click(sender As Object, e As EventArgs) Handles IconButton3.Click
        ' This must run before excel(), which looks up the thumbnails written here by file name.
        copiaimagenes()
        excel()
    End Sub
    Public Sub copiaimagenes()
        For Each row As DataGridViewRow In DataGridView1.Rows

            ' In the Button6 layout, cell 0 holds the row number, so thumbnails are named
            ' 0001.jpg, 0002.jpg and so on.
            Dim secuencial As String = row.Cells(0).Value.ToString()
            ' Cell 5 is where Button6 places the imagen column: raw bytes, or the placeholder Image
            ' that Button6 puts in rows without a picture, which is written out as PNG.
            Dim imagenBytes As Byte()
            If TypeOf row.Cells(5).Value Is System.Drawing.Image Then
                Using png As New MemoryStream()
                    DirectCast(row.Cells(5).Value, System.Drawing.Image).Save(png, System.Drawing.Imaging.ImageFormat.Png)
                    imagenBytes = png.ToArray()
                End Using
            Else
                imagenBytes = DirectCast(row.Cells(5).Value, Byte())
            End If
            Using ms As New MemoryStream(imagenBytes)
                Using originalImagen As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                    Dim newWidth As Integer = 200
                    Dim newHeight As Integer = 200
                    ' The image is scaled to exactly 200x200 without keeping its aspect ratio.
                    Using miniatura As New Bitmap(originalImagen, New System.Drawing.Size(newWidth, newHeight))
                        Dim rutaMiniatura As String = "C:\TELLAREX\catalogo\imagenes\" & secuencial & ".jpg"
                        Dim calidadMiniatura As Long = 50 ' Calidad de compresión (0-100)

                        Dim jpgEncoder As System.Drawing.Imaging.ImageCodecInfo = GetEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
                        Dim encoderParameters As New System.Drawing.Imaging.EncoderParameters(1)
                        encoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, calidadMiniatura)

                        miniatura.Save(rutaMiniatura, jpgEncoder, encoderParameters)
                    End Using
                End Using
            End Using
        Next


    End Sub
    ''' <summary>
    ''' Returns Nothing when no codec's FormatID matches the format's Guid.
    ''' </summary>
    Private Function GetEncoder(format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo
        Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
        For Each codec As System.Drawing.Imaging.ImageCodecInfo In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next
        Return Nothing
    End Function
    Public Sub excel()
        Dim excelApp As New Excel.Application
        Dim workbook As Excel.Workbook
        Dim worksheet As Excel.Worksheet
        workbook = excelApp.Workbooks.Add
        worksheet = workbook.ActiveSheet

        ' Headers go in row 2 and data starts in row 3. Row 1 stays empty.
        worksheet.Cells(2, 1).Value = "Secuencial"
        worksheet.Cells(2, 2).Value = "Codigo"
        worksheet.Cells(2, 3).Value = "Descripcion"
        worksheet.Cells(2, 4).Value = "Precio"
        worksheet.Cells(2, 5).Value = "UNI"
        worksheet.Cells(2, 6).Value = "Imagen"
        worksheet.Cells(2, 7).Value = "Cantidad"
        worksheet.Cells(2, 8).Value = "Total"


        Dim imagenesPath As String = "C:\TELLAREX\catalogo\imagenes\"
        ' Screen updates stay off while shapes are added and are turned back on before saving.
        excelApp.ScreenUpdating = False
        Dim fila As Integer = 3
        For Each row As DataGridViewRow In DataGridView1.Rows

            ' In the Button6 layout, cells 0 to 4 hold the sequence number, ProductoCod,
            ' description, price and unit, in the same order as the headers in columns A to E.
            Dim secuencial As String = row.Cells(0).Value.ToString()
            Dim codigo As String = row.Cells(1).Value.ToString()
            Dim descripcion As String = row.Cells(2).Value.ToString()
            Dim precio As String = row.Cells(3).Value.ToString()
            Dim unidad As String = row.Cells(4).Value.ToString()

            ' Obtener imagen desde la carpeta de imágenes

            Dim imagenPath As String = imagenesPath & secuencial & ".jpg"

            worksheet.Cells(fila, 1).Value = secuencial
            worksheet.Cells(fila, 2).Value = codigo
            worksheet.Cells(fila, 3).Value = descripcion
            worksheet.Cells(fila, 4).Value = precio
            worksheet.Cells(fila, 5).Value = unidad
            ' Cantidad starts blank, so each Total shows 0 until a quantity is typed.
            worksheet.Cells(fila, 7).Value = ""


            worksheet.Columns(6).ColumnWidth = 13 ' Ajustar el ancho de la columna 6 (según tus necesidades)
            If IO.File.Exists(imagenPath) Then
                Dim range As Excel.Range = worksheet.Cells(fila, 6)
                ' This embeds a copy of the file rather than a link, placed at the cell's top-left
                ' corner at 70x70 points.
                Dim imagen As Excel.Shape = worksheet.Shapes.AddPicture(imagenPath, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoCTrue, range.Left, range.Top, 70, 70)
                imagen.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoFalse ' Desactivar bloqueo de relación de aspecto
                imagen.Width = 70 'Ajustar ancho de la imagen
                imagen.Height = 70 ' Ajustar altura de la imagen
                ' Only rows that received a picture are raised to 70 points. Rows without a
                ' thumbnail keep the default height.
                range.RowHeight = 70 ' Ajustar altura de la fila
            End If

            ' For example, row 3 gets =G3*D3: quantity times the price written to column D.
            worksheet.Cells(fila, 8).Formula = "=G" & fila & "*D" & fila ' Fórmula para calcular el total

            fila += 1
        Next
        excelApp.ScreenUpdating = True
        workbook.SaveAs("C:\TELLAREX\catalogo\LISTA_DE_PRECIOS.xlsx")
        workbook.Close()
        excelApp.Quit()
        Marshal.ReleaseComObject(worksheet)
        Marshal.ReleaseComObject(workbook)
        Marshal.ReleaseComObject(excelApp)
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick

    End Sub

    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

    End Sub

    Private Sub DataGridView1_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles DataGridView1.CellParsing

    End Sub

    Private Sub DataGridView1_LostFocus(sender As Object, e As EventArgs) Handles DataGridView1.LostFocus

    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Without this, the grid's blank new row would be looped over, numbered and exported like
        ' a data row.
        DataGridView1.AllowUserToAddRows = False
        ' The LEFT JOIN keeps products with no picture, giving them a NULL imagen. The INNER JOIN
        ' drops products whose sale unit has no match in comp_ven_producto.
        conexion.consulta("SELECT ProductoCod as CODIGO, ProductoDescripcion as DESCRIPCION, ProductoPrecio3 as Precio, unidad_comp_vent_cod as UNI, imagen FROM Productos LEFT JOIN imagen_producto ON Productos.ProductoCod = imagen_producto.codigo_producto INNER JOIN comp_ven_producto ON Productos.unidad_venta_id = comp_ven_producto.comp_ven_id WHERE ProductoDescripcion Like '% ****%' ORDER BY ProductoDescripcion ASC ")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()
        For Each column As DataGridViewColumn In DataGridView1.Columns
            ' The fix-up only runs when the query returns a column named imagen. It then works by
            ' index, which matches only while imagen is the fifth field.
            If column.Name = "imagen" Then
                Dim col As DataGridViewImageColumn = DataGridView1.Columns(columimagen)

                'a las celdas que estan con dbnull les ponemos la imagen por defecto
                col.ImageLayout = DataGridViewImageCellLayout.Stretch
                For Each row As DataGridViewRow In DataGridView1.Rows
                    Dim imageCell As DataGridViewImageCell = row.Cells(columimagen)
                    Dim cellValue = row.Cells(columimagen).Value
                    ' DBNull comes from the LEFT JOIN. These cells get PictureBox1's placeholder
                    ' image in place of raw bytes.
                    If IsDBNull(cellValue) Then
                        imageCell.Value = PictureBox1.Image
                    End If
                Next row
            End If
        Next
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Forcing CheckBox12 on means both If blocks below always run.
        CheckBox12.Checked = True
        DataGridView1.AllowUserToAddRows = False

        If CheckBox12.Checked Then
            ' This column is added before DataSource is set. The imagen index below counts it as
            ' position 0.
            Dim columnaCodigo As New DataGridViewTextBoxColumn()
            columnaCodigo.Name = "CODIGO"
            DataGridView1.Columns.Add(columnaCodigo)
        End If
        ' Products priced at zero or less are excluded.
        conexion.consulta("SELECT ProductoDescripcion as Descripcion, ProductoPrecio3 as Precio ,unidad_comp_vent_cod as UNI, imagen" & vbCrLf &
"FROM Productos LEFT JOIN imagen_producto ON Productos.ProductoCod = imagen_producto.codigo_producto INNER JOIN comp_ven_producto ON Productos.unidad_venta_id = comp_ven_producto.comp_ven_id " & vbCrLf &
"WHERE ProductoPrecio3 > 0 ORDER BY ProductoDescripcion ASC")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()

        ' Numerar filas
        If CheckBox12.Checked Then
            For rowIndex As Integer = 0 To DataGridView1.Rows.Count() - 1
                Dim row As DataGridViewRow = DataGridView1.Rows(rowIndex)
                ' Fills the unbound CODIGO column: row 0 gets "0001" and row 11 gets "0012". Past
                ' 9999 the number grows to five digits.
                row.Cells(0).Value = Format(rowIndex + 1, "D4")
            Next
        End If
        For Each column As DataGridViewColumn In DataGridView1.Columns
            If column.Name = "imagen" Then
                Dim col As DataGridViewImageColumn = DataGridView1.Columns(columimagen)

                'a las celdas que estan con dbnull les ponemos la imagen por defecto
                col.ImageLayout = DataGridViewImageCellLayout.Stretch
                For Each row As DataGridViewRow In DataGridView1.Rows
                    Dim imageCell As DataGridViewImageCell = row.Cells(columimagen)
                    Dim cellValue = row.Cells(columimagen).Value
                    If IsDBNull(cellValue) Then
                        imageCell.Value = PictureBox1.Image
                    End If
                Next row
            End If
        Next
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        CheckBox12.Checked = True
        DataGridView1.AllowUserToAddRows = False

        If CheckBox12.Checked Then
            Dim columnaCodigo As New DataGridViewTextBoxColumn()
            columnaCodigo.Name = "CODIGO"
            DataGridView1.Columns.Add(columnaCodigo)
        End If
        conexion.consulta("SELECT ProductoCod, ProductoDescripcion as Descripcion, ProductoPrecio3 as Precio ,unidad_comp_vent_cod as UNI, imagen" & vbCrLf &
"FROM Productos LEFT JOIN imagen_producto ON Productos.ProductoCod = imagen_producto.codigo_producto INNER JOIN comp_ven_producto ON Productos.unidad_venta_id = comp_ven_producto.comp_ven_id " & vbCrLf &
"WHERE ProductoPrecio3 > 0 ORDER BY ProductoDescripcion ASC")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()

        ' Numerar filas
        If CheckBox12.Checked Then
            For rowIndex As Integer = 0 To DataGridView1.Rows.Count() - 1
                Dim row As DataGridViewRow = DataGridView1.Rows(rowIndex)
                row.Cells(0).Value = Format(rowIndex + 1, "D4")
            Next
        End If
        For Each column As DataGridViewColumn In DataGridView1.Columns
            If column.Name = "imagen" Then
                ' The index is 5 here because ProductoCod adds one field before imagen compared
                ' with Button5.
                Dim col As DataGridViewImageColumn = DataGridView1.Columns(5)

                'a las celdas que estan con dbnull les ponemos la imagen por defecto
                col.ImageLayout = DataGridViewImageCellLayout.Stretch
                For Each row As DataGridViewRow In DataGridView1.Rows
                    Dim imageCell As DataGridViewImageCell = row.Cells(5)
                    Dim cellValue = row.Cells(5).Value
                    If IsDBNull(cellValue) Then
                        imageCell.Value = PictureBox1.Image
                    End If
                Next row
            End If
        Next
    End Sub

End Class
