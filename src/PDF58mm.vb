Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Public Class PDF58mm
    ''' <summary>
    ''' conexion serves every query made while a page is drawn; conexion2 is used only by
    ''' impresionfactura, so its parameter lookup runs on a separate object.
    ''' </summary>
    Dim conexion, conexion2 As New Conexion
    ''' <summary>
    ''' Callers set these three before printing: print_PrintPage builds its first query as SELECT *
    ''' FROM datotabla WHERE datocolumna = 'dato' and takes the header, totals and Docsri text from
    ''' that row.
    ''' </summary>
    Public dato, datocolumna, datotabla As String
    ''' <summary>
    ''' Detalle_v_n is the detail table queried for line items and also picks the heading:
    ''' DetalleVenta gives FACTURA, DetalleNota gives ESTIMADO.
    ''' </summary>
    Public Detalle_v_n, det_fac_not As String
    ''' <summary>
    ''' Filled by impresionfactura; print_PrintPage reads it to decide whether a logo block is
    ''' drawn.
    ''' </summary>
    Dim sucursalgenera As String
    ' The first detail line of the next page; back to 0 after the last page.
    Dim item As Integer = 0

    Dim printDoc As New PrintDocument()
    ''' <summary>
    ''' Only mostrar's Siguiente página button uses currentPage, itemsPerPage and totalItems;
    ''' print_PrintPage paginates with its own row counter.
    ''' </summary>
    Dim currentPage As Integer = 0
    Dim itemsPerPage As Integer = 10
    Dim totalItems As Integer = 0

    Dim preview As New PrintPreviewDialog()

    Public Sub mostrar()
        AddHandler printDoc.PrintPage, AddressOf print_PrintPage
        ' PaperSize takes hundredths of an inch, so 200 by 850 is a page 2 inches wide and 8.5
        ' inches tall.
        Dim paperSize As New PaperSize("58mm", 200, 850)
        printDoc.DefaultPageSettings.PaperSize = paperSize

        totalItems = 20

        ' With 20 items and 10 per page, 20 / 10 = 2.0 and Ceiling gives 2; 25 items would give
        ' 2.5, rounded up to 3.
        Dim totalPages As Integer = Math.Ceiling(totalItems / itemsPerPage)

        currentPage = 0

        preview.PrintPreviewControl.Zoom = 1.0
        preview.Document = printDoc
        preview.Show()
        Dim siguiente As New Button()
        siguiente.Text = "Siguiente página"
        ' Each click advances currentPage; once it reaches totalPages the preview closes,
        ' otherwise InvalidatePreview makes the preview render again, which raises PrintPage
        ' again.
        AddHandler siguiente.Click, Sub()
                                        currentPage += 1

                                        If currentPage >= totalPages Then
                                            preview.Close()
                                        Else

                                            preview.PrintPreviewControl.InvalidatePreview()
                                        End If
                                    End Sub
        preview.Controls.Add(siguiente)
        AddHandler preview.FormClosing, AddressOf preview_FormClosing
        preview.Show()



        ' Crear un temporizador para cerrar automáticamente después de 15 segundos
        Dim timer As New Timer()
        ' 15000 ms is fifteen seconds; the tick handler stops the timer after closing the preview,
        ' so it fires once.
        timer.Interval = 15000
        AddHandler timer.Tick, Sub()
                                   preview.Close()
                                   timer.Stop()
                               End Sub
        timer.Start()
    End Sub

    Private Sub preview_FormClosing(sender As Object, e As FormClosingEventArgs)

    End Sub

    Public Sub mostrar2()
        ' This path prints straight to the default printer with default page settings, so the 58mm
        ' paper size set in mostrar does not apply.
        Dim pd As New PrintDocument()
        AddHandler pd.PrintPage, AddressOf print_PrintPage
        pd.Print()
    End Sub

    Public Sub impresionfactura()
        ' The row is chosen by the user id shown in Form1.Label4; only sucursalgenera is kept, and
        ' the connection is closed right after the read.
        conexion2.consultatext("SELECT * FROM Parametros where UsuarioId = '" & Form1.Label4.Text & "'")
        sucursalgenera = conexion2.dr.Item("sucursalgenera").ToString
        conexion2.conexion.Close()

    End Sub


    Private Sub print_PrintPage(sender As Object, e As PrintPageEventArgs)
        ' Every page render repeats all lookups: header row, then client, then company, each read
        ' from conexion.dr and closed before the next query reuses the same object.
        conexion.consultatext("SELECT * FROM " & datotabla & " where " & datocolumna & " = '" & dato & "'")
        Dim clienteid As String = conexion.dr.Item("ClienteId")
        Dim FechaFac As String = conexion.dr.Item("ComprobantevFecha").ToString
        Dim Comprobante As String = conexion.dr.Item("ComprobantevNumero").ToString
        Dim subTotal As String = conexion.dr.Item("ComprobantevSubtotal").ToString
        Dim subTotal12 As String = conexion.dr.Item("ComprobantevSubtotal12").ToString
        Dim subTotal0 As String = conexion.dr.Item("ComprobantevSubtotal0").ToString
        Dim SubtotalIva As String = conexion.dr.Item("ComprobantevIvatotal").ToString
        Dim Total As String = conexion.dr.Item("ComprobantevTotal").ToString
        Dim claveacceso As String = conexion.dr.Item("Docsri").ToString
        ' The Docsri text is split into two 25-character pieces for two printed lines; Mid returns
        ' an empty string when the start is past the end, so a shorter value gives a short or
        ' empty second line.
        Dim claveacceso2 As String = Mid(claveacceso, 26, 25)
        claveacceso = Mid(claveacceso, 1, 25)
        Dim facturaId As String = conexion.dr.Item("ComprobantevId")
        conexion.conexion.Close()

        conexion.consultatext("SELECT * FROM Clientes where ClienteId = '" & clienteid & "'")
        Dim Cedula As String = conexion.dr.Item("ClienteCiruc").ToString
        Dim NombreCliente As String = conexion.dr.Item("ClienteNombre").ToString
        Dim direccion As String = conexion.dr.Item("ClienteDireccion").ToString
        conexion.conexion.Close()

        ' The company is matched on the RUC shown in Form1.Label5, and its EmpresaId then selects
        ' the electronic-invoicing row that holds the logo setting.
        conexion.consultatext("SELECT * FROM Empresas where EmpresaRuc = '" & Form1.Label5.Text & "'")
        Dim Ruc As String = conexion.dr.Item("EmpresaRuc").ToString
        Dim EmpresaId As String = conexion.dr.Item("EmpresaId").ToString
        Dim NombreE As String = conexion.dr.Item("EmpresaPropietario").ToString
        Dim NombreS As String = conexion.dr.Item("EmpresaNombre").ToString
        Dim Direccionv As String = conexion.dr.Item("EmpresaDireccion").ToString
        conexion.conexion.Close()


        ' pagina and lineas are locals, so both restart at each PrintPage call; lineas limits one
        ' page to 41 detail rows.
        Dim pagina As Integer = 1
        Dim lineas As Integer = 0
        ' With a right-to-left format, text drawn at a point ends at that x, which right-aligns
        ' the numeric columns and totals.
        Dim sf As New StringFormat(StringFormatFlags.DirectionRightToLeft)
        Dim x As Integer = 5
        ' y starts at 155 to leave room for the 160-unit-tall logo drawn at the top.
        Dim y As Integer = 155


        ''''''''''''''''PARAMETROS PARA IMPRIMIR SI LA FACTURA ES DE SUCURSAL SI NO DE 1 EMPRESA

        'leer parametro de usuario


        impresionfactura()
        ' "1" or an empty value draws the logo block; 2 moves the text up 150 units to y = 5 with
        ' no logo; any other value keeps y at 155 without a logo.
        If sucursalgenera = "1" Or sucursalgenera = "" Then
            conexion.consultatext("SELECT * FROM Tbdatosfacturacionelectronicas where FkEmpresa = '" & EmpresaId & "'")
            ' The literal no prints a text placeholder; any other value is used as an image file
            ' path.
            If conexion.dr.Item("Dfeimagen") = "no" Then
                e.Graphics.DrawString("NO LOGO", New Font("Arial", 13, FontStyle.Bold), Brushes.Black, 25, 0)
            Else
                Dim URL = Convert.ToString(conexion.dr.Item("Dfeimagen"))
                Dim imagen = Image.FromFile(URL)
                e.Graphics.DrawImage(imagen, 10, 0, 160, 160)
                ' Disposing right after drawing releases the image file between page renders.
                imagen.Dispose()
            End If
        ElseIf sucursalgenera = 2 Then
            y = y - 150
        End If
        conexion.conexion.Close()

        e.Graphics.DrawString(NombreS, New Font("Tahoma", 8, FontStyle.Bold), Brushes.Black, 20, y)
        y = y + 15
        e.Graphics.DrawString(Ruc, New Font("Verdana", 8, FontStyle.Bold), Brushes.Black, 20, y)
        y = y + 20
        e.Graphics.DrawString("SUCURSAL", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 0, y)
        e.Graphics.DrawString(Mid(Comprobante, 1, 3), New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 70, y)
        y = y + 15
        e.Graphics.DrawString("DIRECCION:", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 0, y)
        e.Graphics.DrawString(Direccionv, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 70, y)
        y = y + 15
        e.Graphics.DrawString("**************************************" & pagina, New Font("Verdana", 6, FontStyle.Bold), Brushes.Black, 0, y)

        Dim Cabecera As String
        ' For any other table name Cabecera stays Nothing, and & treats it as empty, so only "
        ' PROFORMA" prints.
        If Detalle_v_n = "DetalleVenta" Then
            Cabecera = "FACTURA"
        ElseIf Detalle_v_n = "DetalleNota" Then
            Cabecera = "ESTIMADO"
        End If

        y = y + 10
        e.Graphics.DrawString(Cabecera & " PROFORMA", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 25, y)

        y = y + 20
        e.Graphics.DrawString("Comprobante:", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 15, y)
        e.Graphics.DrawString(Comprobante, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 85, y)
        y = y + 20
        e.Graphics.DrawString("Datos del Cliente", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 15, y)
        y = y + 15
        e.Graphics.DrawString("Nombre:", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 15, y)
        e.Graphics.DrawString(NombreCliente, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 85, y)
        y = y + 15
        e.Graphics.DrawString("Cedula:", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 15, y)
        e.Graphics.DrawString(Cedula, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 85, y)
        y = y + 15
        e.Graphics.DrawString("Direccion:", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 15, y)
        e.Graphics.DrawString(direccion, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 85, y)
        y = y + 15
        e.Graphics.DrawString("Fecha:", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 15, y)
        e.Graphics.DrawString(FechaFac, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 85, y)
        y = y + 15
        e.Graphics.DrawString("*****************************************", New Font("Verdana", 6, FontStyle.Bold), Brushes.Black, 0, y)
        y = y + 15
        ' Column anchors are Descripcion at 5, Cant. at 85, P.UNI at 113 and P.TOTAL at 144;
        ' subtracting 140 leaves x at 4 for the first row.
        e.Graphics.DrawString("Descripcion", New Font("Arial", 7, FontStyle.Bold), Brushes.Blue, x, y)
        x = x + 80
        e.Graphics.DrawString("Cant.", New Font("Arial", 7, FontStyle.Bold), Brushes.Blue, x, y)
        x = x + 28
        e.Graphics.DrawString("P.UNI", New Font("Arial", 7, FontStyle.Bold), Brushes.Blue, x, y)
        x = x + 31
        e.Graphics.DrawString("P.TOTAL", New Font("Arial", 7, FontStyle.Bold), Brushes.Blue, x, y)
        x = x - 140
        y = y + 15

        ' Row(0) to Row(3) of conexion.dv follow this column order; the loop relies on conexion.dv
        ' staying intact while consultatext runs the per-product lookups on the same object.
        conexion.consulta("select ProductoId, DetallevCantidad, DetallevValor, DetallevTotal FROM " & Detalle_v_n & " where ComprobantevId = '" & facturaId & "'")

        ' Starting from the item field resumes where the previous page stopped. With 90 rows: page
        ' 1 prints rows 0 to 40, meets lineas = 41 at row 41, sets HasMorePages and exits with
        ' item = 41; page 2 prints 41 to 81; page 3 prints 82 to 89 and the loop ends normally.
        For item = item To conexion.dv.Count - 1

            ''''''''''''''''''''''''''''''''''
            If lineas = 41 Then
                lineas = 0
                pagina = pagina + 1
                e.HasMorePages = True
                Exit For
            End If
            ''''''''''''''''''''''''''''''''''
            conexion.consultatext("SELECT * FROM Productos where ProductoId = '" & conexion.dv(item).Row(0).ToString & "'")
            Dim descripcion As String = conexion.dr.Item("ProductoDescripcion").ToString
            conexion.conexion.Close()
            ' Descriptions are cut to 15 characters to fit the column before the quantity.
            descripcion = Mid(descripcion, 1, 15)
            e.Graphics.DrawString(descripcion, New Font("Arial", 6, FontStyle.Bold), Brushes.Black, x, y)
            x = x + 105
            ' Quantity is right-aligned at x = 109; CInt rounds the text to a whole number, with
            ' halves going to the even value.
            e.Graphics.DrawString(CInt(conexion.dv(item).Row(1).ToString), New Font("Arial", 6, FontStyle.Bold), Brushes.Black, x, y, sf)
            x = x + 30
            e.Graphics.DrawString(conexion.dv(item).Row(2).ToString, New Font("Arial", 6, FontStyle.Bold), Brushes.Black, x, y, sf)
            ' The white band starts at the unit-price anchor and runs right, blanking that part of
            ' the row; the line total is drawn afterwards, 10 units further right, so it stays
            ' visible.
            e.Graphics.DrawString("████████████████████████████████████████     ", New Font("Arial", 6, FontStyle.Regular), Brushes.White, x, y)
            x = x + 10
            e.Graphics.DrawString(conexion.dv(item).Row(3).ToString, New Font("Arial", 6, FontStyle.Bold), Brushes.Black, x, y)
            ' Resetting to 5 places every row after the first at x = 5, one unit right of the
            ' first row's 4.
            x = 5
            y = y + 12

            lineas = lineas + 1
        Next
        ' The totals block is drawn on every page, below whatever rows fitted.
        y = y + 10
        ' x is 5 after any printed row, or 4 if none, so labels sit at 75 and values end at 175
        ' (74 and 174 otherwise).
        x = x + 70
        e.Graphics.DrawString("Sub total:", New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y)
        x = x + 100
        e.Graphics.DrawString(subTotal, New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y, sf)
        y = y + 10
        x = x - 100
        e.Graphics.DrawString("Sub-IVA:", New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y)
        x = x + 100
        e.Graphics.DrawString(subTotal12, New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y, sf)
        y = y + 10
        x = x - 100
        e.Graphics.DrawString("Sub-0:", New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y)
        x = x + 100
        e.Graphics.DrawString(subTotal0, New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y, sf)
        y = y + 10
        x = x - 100
        e.Graphics.DrawString("IVA:", New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y)
        x = x + 100
        e.Graphics.DrawString(SubtotalIva, New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y, sf)
        y = y + 10
        x = x - 100
        e.Graphics.DrawString("Total:", New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y)
        x = x + 100
        e.Graphics.DrawString(Total, New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y, sf)
        y = y + 20

        ' From 175, labels move left to 45 and then 20; the two access-key lines are right-aligned
        ' at 165 and 164.
        x = x - 130
        e.Graphics.DrawString("Gracias por su compra", New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y)
        y = y + 25
        x = x - 25
        e.Graphics.DrawString("Clave de Acceso - Autorizacion", New Font("Tahoma", 7, FontStyle.Bold), Brushes.Black, x, y)
        y = y + 15
        x = x + 145
        e.Graphics.DrawString(claveacceso, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, x, y, sf)
        y = y + 15
        x = x - 1
        e.Graphics.DrawString(claveacceso2, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, x, y, sf)
        y = y + 20
        x = x + 20
        e.Graphics.DrawString(".", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, x, y, sf)
        ' HasMorePages is True only after an early exit, so item keeps its place for the next page
        ' and is cleared only when the final page is done.
        If Not e.HasMorePages Then item = 0
    End Sub

End Class
