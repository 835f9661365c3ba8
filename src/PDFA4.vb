''' <summary>
''' Renders one sales invoice onto A4-sized pages with System.Drawing printing, either in a
''' maximized preview dialog or straight to the printer. Callers set datotabla, datocolumna and dato
''' to pick the header row, and Detalle_v_n to name the detail table, before calling mostrar or
''' mostrar2; both wire up the same print_PrintPage handler. Each page event queries the header,
''' client, company, logo setting and detail rows again, then draws the header block, the client
''' box, a slice of item rows and the totals. The filaInicio field carries the next detail row from
''' one page event to the next and goes back to 0 once the last page is drawn.
''' </summary>
Public Class PDFA4
    Dim conexion As New Conexion
    Public dato As String
    Public datocolumna As String
    Public datotabla As String
    Public Detalle_v_n As String
    ''' <summary>
    ''' Index of the detail row where the next page starts. It has to survive between PrintPage
    ''' calls, so it is a field and not a local.
    ''' </summary>
    Dim filaInicio As Integer = 0

    Sub mostrar()

        Dim documento As New System.Drawing.Printing.PrintDocument
        AddHandler documento.PrintPage, AddressOf print_PrintPage

        ' PaperSize takes hundredths of an inch, so 850 by 1150 is an 8.5 by 11.5 inch page. Every
        ' drawing coordinate in print_PrintPage is laid out for that size.
        documento.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 850, 1150)

        Dim Pv As New PrintPreviewDialog
        Pv.WindowState = FormWindowState.Maximized
        Pv.PrintPreviewControl.Zoom = 1
        Pv.Document = documento
        ' The preview control builds its pages by raising PrintPage, and printing from the dialog
        ' raises it again, so the handler must be able to start over from row 0.
        Pv.ShowDialog()
    End Sub

    Sub mostrar2()
        Dim documento As New System.Drawing.Printing.PrintDocument
        AddHandler documento.PrintPage, AddressOf print_PrintPage

        documento.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 850, 1150)

        documento.Print()
    End Sub

    Sub impresionfactura()
        ' Doubling each single quote keeps the label text inside the SQL string literal. The same
        ' Replace is used on each value placed between quotes in this class.
        conexion.consultatext("SELECT * FROM Parametros where UsuarioId = '" + Replace(Form1.Label4.Text, "'", "''") + "'")
        ' The column is read as text and converted to Integer without an explicit cast, so a
        ' non-numeric value raises InvalidCastException before the connection is closed.
        Dim impre_fac As Integer = conexion.dr.Item("impre_fac").ToString
        Dim visua_fac As Integer = conexion.dr.Item("visual_fac").ToString
        Dim impresion_ok As Integer = conexion.dr.Item("impresion_ok").ToString
        conexion.conexion.Close()
    End Sub
    Private Sub print_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim i As Integer = 0
        Dim numPag As Integer = 1
        ' contador counts only the rows drawn on the current page, so it starts at 0 on every
        ' PrintPage call.
        Dim contador As Integer = 0

        ' Right-to-left direction makes the x given to DrawString the right edge of the text,
        ' which right-aligns the numeric columns and the totals.
        Dim formato As New StringFormat(StringFormatFlags.DirectionRightToLeft)

        ' These lookups run on every PrintPage call, so a multi-page invoice reads the header,
        ' client and company rows once per page. The table and column names are used unquoted;
        ' only dato is escaped.
        conexion.consultatext("SELECT * FROM " + datotabla + " where " + datocolumna + " = '" + Replace(dato, "'", "''") + "'")

        ' ClienteId and ComprobantevId are assigned without ToString, so a DBNull in either column
        ' fails the conversion to String.
        Dim ClienteId As String = conexion.dr.Item("ClienteId")

        Dim ComprobantevFecha As String = conexion.dr.Item("ComprobantevFecha").ToString
        Dim ComprobantevNumero As String = conexion.dr.Item("ComprobantevNumero").ToString
        Dim ComprobantevSubtotal As String = conexion.dr.Item("ComprobantevSubtotal").ToString
        Dim ComprobantevSubtotal12 As String = conexion.dr.Item("ComprobantevSubtotal12").ToString
        Dim ComprobantevSubtotal0 As String = conexion.dr.Item("ComprobantevSubtotal0").ToString
        Dim ComprobantevIvatotal As String = conexion.dr.Item("ComprobantevIvatotal").ToString
        Dim ComprobantevTotal As String = conexion.dr.Item("ComprobantevTotal").ToString
        Dim Docsri As String = conexion.dr.Item("Docsri").ToString

        Dim ComprobantevId As String = conexion.dr.Item("ComprobantevId")

        conexion.conexion.Close()

        conexion.consultatext("SELECT * FROM Clientes where ClienteId = '" + Replace(ClienteId, "'", "''") + "'")

        Dim ClienteCiruc As String = conexion.dr.Item("ClienteCiruc").ToString
        Dim ClienteNombre As String = conexion.dr.Item("ClienteNombre").ToString
        Dim ClienteDireccion As String = conexion.dr.Item("ClienteDireccion").ToString

        conexion.conexion.Close()

        ' The company is found by the RUC shown in Form1.Label5, so that label must be filled
        ' before printing.
        conexion.consultatext("SELECT * FROM Empresas where EmpresaRuc = '" + Replace(Form1.Label5.Text, "'", "''") + "'")
        Dim EmpresaRuc As String = conexion.dr.Item("EmpresaRuc").ToString
        Dim EmpresaId As String = conexion.dr.Item("EmpresaId").ToString
        Dim EmpresaPropietario As String = conexion.dr.Item("EmpresaPropietario").ToString
        Dim EmpresaNombre As String = conexion.dr.Item("EmpresaNombre").ToString
        Dim EmpresaDireccion As String = conexion.dr.Item("EmpresaDireccion").ToString

        conexion.conexion.Close()

        conexion.consultatext("SELECT * FROM Tbdatosfacturacionelectronicas where FkEmpresa = '" + Replace(EmpresaId, "'", "''") + "'")
        ' A Dfeimagen value of "no" means no logo; any other value is used as an image file path.
        If conexion.dr.Item("Dfeimagen") = "no" Then
        Else
            Dim logo As Image = Image.FromFile(Convert.ToString(conexion.dr.Item("Dfeimagen")))
            e.Graphics.DrawImage(logo, 110, 0, 190, 190)
            ' Image.FromFile keeps the file open until the image is disposed, so disposing it
            ' right after drawing releases the file for the next page.
            logo.Dispose()
        End If


        conexion.conexion.Close()

        '-------------------------------------- Pdfelectronica

        e.Graphics.DrawString("RUC:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 15)
        e.Graphics.DrawString(EmpresaRuc, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 475, 20)

        e.Graphics.DrawString("FACTURA", New Font("Arial", 13, FontStyle.Bold), Brushes.Black, 425, 45)
        e.Graphics.DrawString(ComprobantevNumero, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 455, 70)

        e.Graphics.DrawString("No.", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 70)

        e.Graphics.DrawString("NÚMERO DE AUTORIZACIÓN:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 90)
        e.Graphics.DrawString(Docsri, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 110)

        e.Graphics.DrawString("FECHA Y HORA DE AUTORIZACIÓN:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 130)
        e.Graphics.DrawString(ComprobantevFecha, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 150)

        e.Graphics.DrawString("AMBIENTE:  PRODUCCION", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 170)

        e.Graphics.DrawString("EMISIÓN:  NORMAL", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 190)

        e.Graphics.DrawString("CLAVE DE ACCESO", New Font("Arial", 12, FontStyle.Bold), Brushes.Black, 425, 210)
        e.Graphics.DrawString(Docsri, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 425, 260)


        'Dibuja un rectangulo para imagen y SRI
        Dim Lapiz4 As Pen = New Pen(Color.Black, 1)
        Dim Rec4 As Rectangle = New Rectangle(420, 5, 385, 280)
        e.Graphics.DrawRectangle(Lapiz4, Rec4)

        'Dibuja un rectangulo para los datos del cliente 
        Dim Lapiz As Pen = New Pen(Color.Black, 1)
        Dim Rec As Rectangle = New Rectangle(25, 175, 385, 110)
        e.Graphics.DrawRectangle(Lapiz, Rec)

        e.Graphics.DrawString("Direccion:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 30, 185)
        e.Graphics.DrawString(ClienteDireccion, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 100, 185)


        'Dibuja un rectangulo para Descripcion Cantidad etc... 
        Dim Lapiz2 As Pen = New Pen(Color.Black, 1)
        Dim Rec2 As Rectangle = New Rectangle(25, 300, 780, 60)
        e.Graphics.DrawRectangle(Lapiz2, Rec2)


        Dim Lapiz5 As Pen = New Pen(Color.Black, 1)
        Dim Rec5 As Rectangle = New Rectangle(25, 375, 780, 600)
        e.Graphics.DrawRectangle(Lapiz5, Rec5)

        Dim x = 20 + 180

        e.Graphics.DrawString("razon Social / Nombres:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 30, 310)
        e.Graphics.DrawString(ClienteNombre, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 190, 310)

        e.Graphics.DrawString("RUC / CI:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 550, 310)
        e.Graphics.DrawString(ClienteCiruc, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 630, 310)

        e.Graphics.DrawString("Fecha Emisión:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 30, 335)
        e.Graphics.DrawString(ComprobantevFecha, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 135, 335)

        e.Graphics.DrawString("Direccion:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 450, 335)
        e.Graphics.DrawString(ClienteDireccion, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 530, 335)

        e.Graphics.DrawString("Descripcion", New Font("Arial", 9, FontStyle.Bold), Brushes.Blue, x, 390)
        x = x + 300
        e.Graphics.DrawString("Cantidad", New Font("Arial", 9, FontStyle.Bold), Brushes.Blue, x, 390)
        x = x + 100
        e.Graphics.DrawString("Precio", New Font("Arial", 9, FontStyle.Bold), Brushes.Blue, x, 390)
        x = x + 100
        e.Graphics.DrawString("TOTAL", New Font("Arial", 9, FontStyle.Bold), Brushes.Blue, x, 390)


        ' x goes back to the left margin for the rows, and yy is the top of the first item row,
        ' just below the column headers at 390.
        x = 35
        Dim yy = 420
        ' Columns are read by position, so Row(0) to Row(3) depend on this select order:
        ' ProductoId, quantity, unit value, line total. The loop keeps reading conexion.dv while
        ' each product lookup opens and closes the connection.
        conexion.consulta("select ProductoId, DetallevCantidad, DetallevValor, DetallevTotal FROM " + Detalle_v_n + " where ComprobantevId = '" + Replace(ComprobantevId, "'", "''") + "'")

        For i = filaInicio To (conexion.dv.Count - 1)
            ' At most 32 rows fit in the item box (y 420 to 975). Row 33 is not drawn here; it
            ' becomes filaInicio for the next page. For example, 70 rows print as 0-31, 32-63 and
            ' 64-69.
            If contador = 32 Then
                contador = 0
                numPag = numPag + 1
                e.HasMorePages = True
                filaInicio = i
                Exit For
            End If

            ' One product query per row turns the ProductoId in Row(0) into its description.
            conexion.consultatext("SELECT * FROM Productos where ProductoId = '" + Replace(conexion.dv(i).Row(0).ToString, "'", "''") + "'")
            Dim ProductoDescripcion As String = conexion.dr.Item("ProductoDescripcion").ToString

            conexion.conexion.Close()

            e.Graphics.DrawString(ProductoDescripcion, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, x, yy)
            x = x + 500

            ' CInt rounds the quantity to a whole number with banker's rounding, so 2.5 prints as
            ' 2. The right-aligned columns end at x 535, 635 and 735.
            e.Graphics.DrawString(CInt(conexion.dv(i).Row(1).ToString), New Font("Arial", 9, FontStyle.Bold), Brushes.Black, x, yy, formato)
            x = x + 100
            e.Graphics.DrawString(conexion.dv(i).Row(2).ToString, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, x, yy, formato)
            x = x + 100
            e.Graphics.DrawString(conexion.dv(i).Row(3).ToString, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, x, yy, formato)

            Dim Lapiz3 As Pen = New Pen(Color.Black, 1)
            Dim PX1 As PointF = New PointF(25, yy)
            Dim PX2 As PointF = New PointF(805, yy)
            ' The separator line sits at the row's own top edge, and rows are 17 units apart. The
            ' 32nd row starts at yy 947 and ends inside the box bottom at 975.
            e.Graphics.DrawLine(Lapiz3, PX1, PX2)
            x = 35
            yy = yy + 17
            contador = contador + 1

        Next
        ' A page that breaks leaves filaInicio at the row that did not fit. Resetting only after
        ' the final page lets a later preview or print start again at the first row.
        If Not e.HasMorePages Then
            filaInicio = 0
        End If

        conexion.conexion.Close()

        ' The totals are drawn at fixed positions below the item box on every page, not only on
        ' the last one.
        e.Graphics.DrawString("Sub total:", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 600, 1000)
        e.Graphics.DrawString(ComprobantevSubtotal, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 750, 1000, formato)

        e.Graphics.DrawString("Sub-IVA:", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 600, 1020)
        e.Graphics.DrawString(ComprobantevSubtotal12, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 750, 1020, formato)

        e.Graphics.DrawString("Sub-0:", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 600, 1040)
        e.Graphics.DrawString(ComprobantevSubtotal0, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 750, 1040, formato)

        e.Graphics.DrawString("IVA:", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 600, 1060)
        e.Graphics.DrawString(ComprobantevIvatotal, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 750, 1060, formato)

        e.Graphics.DrawString("Total:", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 600, 1080)
        e.Graphics.DrawString(ComprobantevTotal, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 750, 1080, formato)

    End Sub
End Class
