Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient



''' <summary>
''' Builds the 80 mm receipt. It can show a preview that closes itself after 15 seconds, or print
''' straight away.
''' </summary>
Public Class PDF80mm
    Dim conexion As New Conexion
    Dim conexion2 As New Conexion

    Public dato As String
    Public datocolumna As String
    Public datotabla As String
    Public Detalle_v_n As String
    Public det_fac_not As String
    Dim sucursalgenera As String

    Private printDoc As New PrintDocument()
    Private currentPage As Integer = 0
    ' The first detail line of the next page; back to 0 after the last page.
    Private item As Integer = 0
    Private itemsPerPage As Integer = 10
    Private totalItems As Integer = 0
    Private preview As New PrintPreviewDialog()
    Public Sub mostrar()

        AddHandler printDoc.PrintPage, AddressOf print_PrintPage

        ' Configurar tamaño del papel (en puntos, 1/100 de pulgada)
        printDoc.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("80mm", 300, 850)

        ' Calcula el número total de elementos que necesitan imprimirse
        totalItems = 20 ' Por ejemplo, suponiendo que hay 20 elementos en total

        ' Calcula el número total de páginas necesarias para imprimir todos los elementos
        Dim totalPages As Integer = CInt(Math.Ceiling(CDbl(totalItems) / CDbl(itemsPerPage)))


        currentPage = 0
        ' Mostrar vista previa
        preview.PrintPreviewControl.Zoom = 1.0 ' Ajuste para la vista previa
        preview.Document = printDoc
        preview.Show()

        ' Botón para ir a la siguiente página
        Dim nextPageButton As New Button()
        nextPageButton.Text = "Siguiente página"
        AddHandler nextPageButton.Click, Sub()
                                             currentPage += 1
                                             ' Reaching the last page closes the preview instead
                                             ' of going past it. InvalidatePreview makes the
                                             ' control render the document again.
                                             If currentPage >= totalPages Then
                                                 ' Si llegamos a la última página, cerrar el diálogo de vista previa
                                                 preview.Close()
                                             Else
                                                 ' De lo contrario, actualizar la vista previa con la nueva página
                                                 preview.PrintPreviewControl.InvalidatePreview()
                                             End If
                                         End Sub
        preview.Controls.Add(nextPageButton)

        ' Agrega el controlador de eventos después de inicializar previewDialog
        AddHandler preview.FormClosing, AddressOf preview_FormClosing

        preview.Show()
        ' Creamos y configuramos el temporizador
        Dim AutoCloseTimer As New System.Windows.Forms.Timer()
        ' The first tick closes the preview and stops the timer, so it fires only once.
        AutoCloseTimer.Interval = 15000 ' 15 segundos
        AddHandler AutoCloseTimer.Tick, Sub()
                                            preview.Close()
                                            AutoCloseTimer.Stop()
                                        End Sub
        AutoCloseTimer.Start() ' Iniciar el temporizador con el formulario PDF        
    End Sub

    ' Manejador de eventos para el evento FormClosing del PrintPreviewDialog
    Private Sub preview_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

    End Sub

    Private Shared Function Literal(valor As String) As String
        ' Escapes the text and wraps it in single quotes. A null value becomes an empty quoted
        ' string.
        Return "'" & MySqlHelper.EscapeString(If(valor, String.Empty)) & "'"
    End Function

    Private Shared Function Identificador(nombre As String) As String
        ' Wraps a table or column name in backticks, doubling any backtick inside it.
        Return "`" & If(nombre, String.Empty).Replace("`", "``") & "`"
    End Function


    Sub mostrar2()
        ' Prints straight to the printer set in the default printer settings, with no preview.
        Dim documento As PrintDocument = New PrintDocument()
        AddHandler documento.PrintPage, AddressOf print_PrintPage

        ' Configurar tamaño del papel (en puntos, 1/100 de pulgada)
        documento.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("80mm", 300, 850)

        documento.Print()
    End Sub
    Sub impresionfactura()
        ' Reads the branch setting for the user shown in Form1.Label4.
        conexion2.consultatext("SELECT * FROM Parametros where UsuarioId = " & Literal(Form1.Label4.Text))
        sucursalgenera = conexion2.dr.Item("sucursalgenera").ToString
        conexion2.conexion.Close()
    End Sub
    Private Sub print_PrintPage(sender As Object, e As PrintPageEventArgs)
        '------------variables de posicion datagrid-----------
        Dim pagina As Integer = 1
        Dim lineas As Integer = 0 'numero de productos en la factura 
        ' Right-to-left format makes the x given to DrawString the right edge of the text, so
        ' amounts right-align on that x.
        Dim formato = New System.Drawing.StringFormat(StringFormatFlags.DirectionRightToLeft)
        ' The table, column and value come from the public fields set by the caller. Only the
        ' first row of the reader is used.
        conexion.consultatext("SELECT * FROM " & Identificador(datotabla) & " where " & Identificador(datocolumna) & " = " & Literal(dato))
        Dim clienteid As String = conexion.dr.Item("ClienteId")
        Dim fecha_i As String = conexion.dr.Item("ComprobantevFecha").ToString
        Dim num_factura As String = conexion.dr.Item("ComprobantevNumero").ToString
        Dim sub_factura As String = conexion.dr.Item("ComprobantevSubtotal").ToString
        Dim sub_factura12 As String = conexion.dr.Item("ComprobantevSubtotal12").ToString
        Dim sub_factura0 As String = conexion.dr.Item("ComprobantevSubtotal0").ToString
        Dim iva_factura As String = conexion.dr.Item("ComprobantevIvatotal").ToString
        Dim total_factura As String = conexion.dr.Item("ComprobantevTotal").ToString
        Dim claveAcceso As String = conexion.dr.Item("Docsri").ToString

        ' claveAcceso2 must be cut before claveAcceso is shortened on the next line. The access
        ' key prints as two lines of up to 25 characters: characters 26 to 50 here, 1 to 25 below.
        ' A key of 25 characters or fewer leaves this part empty.
        Dim claveAcceso2 As String = Mid(claveAcceso, 26, 25)
        claveAcceso = Mid(claveAcceso, 1, 25)
        Dim ComprobantevId As String = conexion.dr.Item("ComprobantevId")

        ' The same Conexion object is reused for each lookup, so it is closed before the next
        ' query is opened.
        conexion.conexion.Close()
        conexion.consultatext("SELECT * FROM Clientes where ClienteId = " & Literal(clienteid))
        Dim clientecedula As String = conexion.dr.Item("ClienteCiruc").ToString
        Dim clientenombre As String = conexion.dr.Item("ClienteNombre").ToString
        Dim clientedireccion As String = conexion.dr.Item("ClienteDireccion").ToString

        conexion.conexion.Close()
        conexion.consultatext("SELECT * FROM Empresas where EmpresaRuc = " & Literal(Form1.Label5.Text))
        Dim empresaruc As String = conexion.dr.Item("EmpresaRuc").ToString
        Dim empresaid As String = conexion.dr.Item("EmpresaId").ToString
        Dim empresanpropietario As String = conexion.dr.Item("EmpresaPropietario").ToString
        Dim empresanombre As String = conexion.dr.Item("EmpresaNombre").ToString
        Dim empresadireccion As String = conexion.dr.Item("EmpresaDireccion").ToString
        conexion.conexion.Close()

        '-----------Datos izquiersos-----------
        Dim px As Integer = 5
        ' Starts at 175 so the header clears the 175-high logo drawn at y = 0.
        Dim py As Integer = 175

        'Para impresion tickeadora 
        impresionfactura()
        ' An empty branch value is handled like branch 1, so the logo is drawn. Branch 2 has no
        ' logo, so py drops from 175 to 5 and the header moves to the top. Any other value keeps
        ' py at 175 with nothing drawn above it.
        If sucursalgenera = "1" Or sucursalgenera = "" Then ''Para la sucursal principal
            conexion.consultatext("SELECT * FROM Tbdatosfacturacionelectronicas where FkEmpresa = " & Literal(empresaid))
            ' The value "no" means there is no logo. Any other value is used as an image file
            ' path.
            If conexion.dr.Item("Dfeimagen") = "no" Then
                e.Graphics.DrawString("NO LOGO", New Font("Arial", 13, FontStyle.Bold), Brushes.Black, 25, 0)
            Else
                Dim objImage = Image.FromFile(System.Convert.ToString(conexion.dr.Item("Dfeimagen")))
                e.Graphics.DrawImage(objImage, 30, 0, 175, 175)
                objImage.Dispose()
            End If
        ElseIf sucursalgenera = 2 Then ''Para la sucursal extra
            py = py - 170
        End If
        conexion.conexion.Close()
        e.Graphics.DrawString(empresanombre, New Font("Arial", 11, FontStyle.Bold), Brushes.Black, 40, py)
        py = py + 20
        e.Graphics.DrawString(empresaruc, New Font("Arial", 11, FontStyle.Bold), Brushes.Black, 40, py)
        py = py + 20
        e.Graphics.DrawString("SUCURSAL", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 0, py)
        ' The first three characters of the document number are printed as the branch code.
        e.Graphics.DrawString(Mid(num_factura, 1, 3), New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 85, py)
        py = py + 20
        e.Graphics.DrawString("DIRECCION:", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 0, py)
        e.Graphics.DrawString(empresadireccion, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 85, py)

        py = py + 20 ' linea.....................................................

        ' pagina is appended after the separator as a page counter that starts at 1.
        e.Graphics.DrawString("***********************************************************" & pagina, New Font("Verdana", 7, FontStyle.Bold), Brushes.Black, 0, py)
        Dim titulo As String = ""
        ' Detalle_v_n sets both the printed title and the detail table queried below. Any other
        ' value prints an empty title.
        If Detalle_v_n = "DetalleVenta" Then
            titulo = "FACTURA"
        ElseIf Detalle_v_n = "DetalleNota" Then
            titulo = "ESTIMADO"
        End If
        py = py + 10

        e.Graphics.DrawString(titulo, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 60, py) ''Factura

        py = py + 20
        e.Graphics.DrawString("Comprobante:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 15, py)  ''Numero Facturas
        e.Graphics.DrawString(num_factura, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 110, py)  ''Numero Facturas
        py = py + 20
        'datos de cliente
        e.Graphics.DrawString("Datos del Cliente", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 15, py)
        py = py + 20
        e.Graphics.DrawString("Nombre:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 15, py)  'nombre cliente
        e.Graphics.DrawString(clientenombre, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 105, py)  'nombre cliente
        py = py + 20
        e.Graphics.DrawString("Cedula:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 15, py)  'cedula cliente
        e.Graphics.DrawString(clientecedula, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 105, py)  'cedula cliente
        py = py + 20
        e.Graphics.DrawString("Direccion:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 15, py)  'direccion cliente
        e.Graphics.DrawString(clientedireccion, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 105, py)  'direccion cliente
        py = py + 20
        e.Graphics.DrawString("Fecha:", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 15, py)  'fecha cliente
        e.Graphics.DrawString(fecha_i, New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 105, py)  'fecha cliente
        py = py + 20
        e.Graphics.DrawString("**********************************************************", New Font("Verdana", 7, FontStyle.Bold), Brushes.Black, 0, py)
        '---------------------------DETALLE------------------------'-
        'datos de tabla
        py = py + 20
        e.Graphics.DrawString("Descripcion", New Font("Arial", 8, FontStyle.Bold), Brushes.Blue, px, py)    ''Etiqueta Cuerpo de facturas
        px = px + 115
        e.Graphics.DrawString("Cant.", New Font("Arial", 8, FontStyle.Bold), Brushes.Blue, px, py)      ''Etiqueta Cuerpo de facturas
        px = px + 35
        e.Graphics.DrawString("P.UNI", New Font("Arial", 8, FontStyle.Bold), Brushes.Blue, px, py)      ''Etiqueta Cuerpo de facturas
        px = px + 40
        e.Graphics.DrawString("P.TOTAL", New Font("Arial", 8, FontStyle.Bold), Brushes.Blue, px, py)      ''Etiqueta Cuerpo de facturas
        px = 6

        '-----------------productos DGV-------------------
        py = py + 20
        conexion.consulta("select ProductoId, DetallevCantidad, DetallevValor, DetallevTotal FROM " & Identificador(Detalle_v_n) & " where ComprobantevId = " & Literal(ComprobantevId))

        For item = item To conexion.dv.Count - 1

            If lineas = 41 Then
                lineas = 0
                pagina = pagina + 1
                e.HasMorePages = True
                Exit For
            End If

            conexion.consultatext("SELECT * FROM Productos where ProductoId = " & Literal(conexion.dv.Item(item).Row(0).ToString))


            Dim descripcion_producto As String = conexion.dr.Item("ProductoDescripcion").ToString

            ' Closed on every row before the next product lookup reuses this connection.
            conexion.conexion.Close()

            ' Keeps the description to 15 characters so it stays left of the quantity column.
            descripcion_producto = Mid(descripcion_producto, 1, 15)
            e.Graphics.DrawString(descripcion_producto, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, px, py)  ''Producto
            ' Column right edges: quantity at 146, unit price at 186, line total at 236. The
            ' headers start at 5, 120, 155 and 195.
            px = px + 140
            ' CInt rounds a fractional quantity to the nearest whole number, with halves going to
            ' the even one.
            e.Graphics.DrawString(CInt(conexion.dv.Item(item).Row(1).ToString), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, px, py, formato)  ''Cantidad
            px = px + 40
            e.Graphics.DrawString(conexion.dv.Item(item).Row(2).ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, px, py, formato) ''Valor Unitario
            e.Graphics.DrawString("████████████████████████████████████████     ", New Font("Arial", 7, FontStyle.Regular), Brushes.White, px, py)
            px = px + 50
            e.Graphics.DrawString(conexion.dv.Item(item).Row(3).ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, px, py, formato) ''Valor Total
            px = 5
            py = py + 12
            lineas = lineas + 1
        Next
        conexion.conexion.Close()

        py = py + 15
        ' After the loop px is 5 if any row was drawn, so the total labels start at 95. With no
        ' rows it is still 6 from before the loop, giving 96.
        px = px + 90

        ''subtotal---------------------------------

        e.Graphics.DrawString("Sub total:", New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py)   ''Etiqueta subtotal
        ' Labels sit at px and values end at px + 140, so the total amounts line up at 235.
        px = px + 140
        e.Graphics.DrawString(sub_factura, New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py, formato) 'valor subtotal
        py = py + 20
        px = px - 140
        'addicional-----------------------------------
        e.Graphics.DrawString("Sub-IVA:", New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py)   ''Etiqueta addicional
        px = px + 140
        e.Graphics.DrawString(sub_factura12, New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py, formato) 'valor addicional
        py = py + 20
        px = px - 140
        'addicional-----------------------------------
        e.Graphics.DrawString("Sub-0:", New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py)   ''Etiqueta addicional
        px = px + 140
        e.Graphics.DrawString(sub_factura0, New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py, formato) 'valor addicional
        py = py + 20
        '------------------------------------

        ''iva--------------------------------------
        px = px - 140
        e.Graphics.DrawString("IVA:", New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py)   ''Etiqueta iva
        px = px + 140
        e.Graphics.DrawString(iva_factura, New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py, formato) 'valor iva
        py = py + 20
        px = px - 140
        ''--------------------------------------------

        ''total------------------------------------
        e.Graphics.DrawString("Total:", New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py)   ''Etiqueta total
        px = px + 140
        e.Graphics.DrawString(total_factura, New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py, formato) 'valor total

        py = py + 30
        ''------------------------------------
        px = px - 170
        e.Graphics.DrawString("Gracias por su compra", New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py)

        py = py + 25
        px = px - 25
        e.Graphics.DrawString("Clave de Acceso - Autorizacion", New Font("Tahoma", 9, FontStyle.Bold), Brushes.Black, px, py) 'numero autorizacion
        py = py + 15

        ' 40 + 190 = 230 is the right edge for both access-key lines.
        px = px + 190
        e.Graphics.DrawString(claveAcceso, New Font("Arial", 9, FontStyle.Regular), Brushes.Black, px, py, formato) 'numero autorizacion
        py = py + 15
        e.Graphics.DrawString(claveAcceso2, New Font("Arial", 9, FontStyle.Regular), Brushes.Black, px, py, formato) 'numero autorizacion2

        py = py + 20
        px = px + 20
        e.Graphics.DrawString(".", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, px, py, formato)


        ' After the last page the next print starts again from the first line.
        If Not e.HasMorePages Then item = 0

    End Sub

End Class
