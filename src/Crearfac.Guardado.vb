' Saves the document being edited on this form to SQL Server and prints it; the document type
' comes from whichever of Form1's radio buttons is checked. A header upsert keyed on the number in
' Label16 runs first, and the detail upsert then finds that header's id by the same number, so the
' header must be saved before the lines. DataGridView1 rows feed the detail lines and the stock
' changes, read by column position (0 code, 1 name, 2 quantity, 3 price, then discounts, totals or
' prices). Most database methods open the shared conexion.conexion themselves and close it in
' Finally, so it must be closed when they are called, since opening an open SqlConnection throws.
Imports System.Data.SqlClient
Partial Public Class Crearfac
    Inherits Form

    ''' <summary>
    ''' Points the 58 mm, 80 mm and A4 print objects at the saved document, using its number in
    ''' Label16 and the header/detail table pair. It then calls only the object whose name matches
    ''' MetroComboBox3's text, with CheckBox1 picking mostrar when checked and mostrar2 when not.
    ''' </summary>
    Sub impresionfac()

        ' Only sales and notes set a print source; the save calls this for those two types alone.
        If Form1.RadioButton5.Checked Then
            pdf58.dato = Label16.Text
            pdf58.datocolumna = "ComprobantevNumero"
            pdf58.datotabla = "ComprobanteVenta"
            pdf58.Detalle_v_n = "DetalleVenta"

            pdf80.dato = Label16.Text
            pdf80.datocolumna = "ComprobantevNumero"
            pdf80.datotabla = "ComprobanteVenta"
            pdf80.Detalle_v_n = "DetalleVenta"

            pdfA4.dato = Label16.Text
            pdfA4.datocolumna = "ComprobantevNumero"
            pdfA4.datotabla = "ComprobanteVenta"
            pdfA4.Detalle_v_n = "DetalleVenta"

        ElseIf Form1.RadioButton2.Checked Then

            pdf58.dato = Label16.Text
            pdf58.datocolumna = "ComprobantevNumero"
            pdf58.datotabla = "ComprobanteNota"
            pdf58.Detalle_v_n = "DetalleNota"

            pdf80.dato = Label16.Text
            pdf80.datocolumna = "ComprobantevNumero"
            pdf80.datotabla = "ComprobanteNota"
            pdf80.Detalle_v_n = "DetalleNota"

            pdfA4.dato = Label16.Text
            pdfA4.datocolumna = "ComprobantevNumero"
            pdfA4.datotabla = "ComprobanteNota"
            pdfA4.Detalle_v_n = "DetalleNota"

        End If

        ' The three format checks are separate Ifs, but the combo holds one text, so at most one
        ' fires, and a text matching none of the three names calls nothing.
        If CheckBox1.Checked And MetroComboBox3.Text = "Punto Venta 58mm" Then

            pdf58.mostrar()

        ElseIf CheckBox1.Checked = False And MetroComboBox3.Text = "Punto Venta 58mm" Then

            pdf58.mostrar2()

        End If

        If CheckBox1.Checked And MetroComboBox3.Text = "Punto Venta 80mm" Then

            pdf80.mostrar()

        ElseIf CheckBox1.Checked = False And MetroComboBox3.Text = "Punto Venta 80mm" Then

            pdf80.mostrar2()

        End If

        If CheckBox1.Checked And MetroComboBox3.Text = "Hoja A4" Then

            pdfA4.mostrar()

        ElseIf CheckBox1.Checked = False And MetroComboBox3.Text = "Hoja A4" Then

            pdfA4.mostrar2()

        End If
    End Sub

    ''' <summary>
    ''' Writes the sales or note header into tabla, inserting it the first time and overwriting it
    ''' on later saves of the same number.
    ''' </summary>
    Sub guardadofac1(ByVal tabla As String)

        Dim clienteid As String
        Dim usuario As String
        ' consultarvalor needs this connection already open; a lookup with no match gives an empty
        ' string, so an unknown ClienteCiruc sends @ClienteId as "".
        conexion.conexion.Open()
        Try
            clienteid = consultarvalor("SELECT ClienteId FROM Clientes where ClienteCiruc = @ClienteCiruc", "@ClienteCiruc", TextBox1.Text)
            usuario = consultarvalor("SELECT UsuarioId FROM Usuarios where UsuarioNombre = @UsuarioNombre", "@UsuarioNombre", Form1.Label1.Text)
        Finally
            conexion.conexion.Close()
        End Try

        Dim tipo_pago As String
        Dim tp_doc As String = ""
        Dim columnaPc = ""
        Dim valorPc As String
        ' Only RadioButton5, 6 and 10 documents add the ID_PC_LC column. Elsewhere columnaPc stays
        ' "" and valorPc stays Nothing, which VB concatenates as an empty string, so the column
        ' and value lists stay the same length.
        If (Form1.RadioButton5.Checked Or Form1.RadioButton6.Checked Or Form1.RadioButton10.Checked) Then
            tp_doc = "01"
            ' tipo_pago is a String, so 1 becomes "1"; for the other two types it is
            ' MetroTextBox1's text, and with no type checked it stays Nothing and is sent as "".
            tipo_pago = 1
            columnaPc = ", ID_PC_LC"
            valorPc = ", @ID_PC_LC"
        ElseIf Form1.RadioButton8.Checked Then
            tp_doc = "05"
            tipo_pago = MetroTextBox1.Text
        ElseIf Form1.RadioButton9.Checked Then
            tp_doc = "04"
            tipo_pago = MetroTextBox1.Text
        End If

        Dim insert As String

        ' The UPDATE rewrites only client, date, amounts and user, leaving type, payment form and
        ' status as first inserted. On insert the type is tp_doc as a literal,
        ' ComprobantevFormapago is fixed at '01', status is 'act', estado_1 to estado_3 are 0 and
        ' @FormaPago goes into estado_4. tabla is joined into the text because a SQL parameter
        ' cannot name a table.
        insert = "IF EXISTS (SELECT * FROM " & tabla & " where ComprobantevNumero = @ComprobantevNumero)
BEGIN
UPDATE " & tabla & "
SET ClienteId = @ClienteId,
ComprobantevFecha = @ComprobantevFecha, 
ComprobantevSubtotal0 = @Subtotal0, 
ComprobantevSubtotal12 = @Subtotal12, 
ComprobantevDescuento = @Descuento, 
ComprobantevSubtotal = @Subtotal, 
ComprobantevIvatotal = @Ivatotal, 
UsuarioId = @UsuarioId, 
ComprobantevTotal = @Total
WHERE ComprobantevNumero = @ComprobantevNumero
END
ELSE
insert into " & tabla & " 
    (ClienteId, ComprobantevFecha, ComprobantevTipo, ComprobantevNumero, ComprobantevFormapago, ComprobantevRemision, ComprobantevEstado, ComprobantevSubtotal0, ComprobantevSubtotal12, ComprobantevDescuento, ComprobantevSubtotal, ComprobantevIvatotal, UsuarioId, ComprobantevTotal,estado_1,estado_2,estado_3,estado_4" & columnaPc & ") 
    values (@ClienteId,@ComprobantevFecha,'" & tp_doc & "',@ComprobantevNumero,'01',0,'act',@Subtotal0,@Subtotal12,@Descuento,@Subtotal,@Ivatotal, @UsuarioId,@Total,0,0,0,@FormaPago " & valorPc & ")
"
        conexion.conexion.Open()
        Try
            Dim cmd As New SqlCommand(insert, conexion.conexion)
            ' If(x, "") swaps a Nothing text for an empty string, since a parameter added with a
            ' Nothing value counts as not supplied and the command fails.
            cmd.Parameters.AddWithValue("@ComprobantevNumero", If(Label16.Text, ""))
            cmd.Parameters.AddWithValue("@ClienteId", If(clienteid, ""))
            ' The date goes as text in a fixed year-first pattern, so the machine's date order
            ' cannot change how SQL Server reads it.
            cmd.Parameters.AddWithValue("@ComprobantevFecha", DateTimePicker1.Value.ToString("yyyy/MM/dd HH:mm:ss"))
            ' Amounts go as trimmed text with commas turned into points, and SQL Server converts
            ' them: "12,50 " is sent as "12.50".
            cmd.Parameters.AddWithValue("@Subtotal0", TextBox8.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Subtotal12", TextBox9.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Descuento", TextBox12.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Subtotal", TextBox10.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Ivatotal", TextBox5.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@UsuarioId", If(usuario, ""))
            cmd.Parameters.AddWithValue("@Total", TextBox11.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@FormaPago", If(tipo_pago, ""))
            ' Added for every type; when columnaPc is empty the SQL never mentions @ID_PC_LC, so
            ' this parameter goes unused, as @FormaPago does in the UPDATE branch.
            cmd.Parameters.AddWithValue("@ID_PC_LC", If(Form1.Label11.Text, ""))
            cmd.ExecuteNonQuery()
        Finally
            conexion.conexion.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Upserts one detail row per grid line into tabla, keyed on header id plus product id. A
    ''' product in two grid rows therefore ends as one detail row: the first pass inserts it and the
    ''' second finds it and overwrites it with its own values.
    ''' </summary>
    Sub guardadofact2(ByVal tabla As String)
        ' The "0" defaults remain only when no type button is checked.
        Dim tablaComprobante As String = "0"
        Dim columnaNumero As String = "0"
        Dim columnaId As String = "0"

        If Form1.RadioButton2.Checked Then
            tablaComprobante = "ComprobanteNota"
            columnaNumero = "ComprobantevNumero"
            columnaId = "ComprobantevId"
        ElseIf (Form1.RadioButton5.Checked Or Form1.RadioButton10.Checked) Then
            tablaComprobante = "ComprobanteVenta"
            columnaNumero = "ComprobantevNumero"
            columnaId = "ComprobantevId"
        ElseIf Form1.RadioButton8.Checked Then
            tablaComprobante = "ComprobanteNotaDebito"
            columnaNumero = "ComprobantevNumero"
            columnaId = "ComprobantevId"
        ElseIf Form1.RadioButton9.Checked Then
            tablaComprobante = "ComprobanteNotaCredito"
            columnaNumero = "ComprobantevNumero"
            columnaId = "ComprobantevId"
        ElseIf Form1.RadioButton6.Checked Then
            ' Purchases name their header columns differently, but the detail table still calls
            ' its header key ComprobantevId.
            tablaComprobante = "ComprobanteCompras"
            columnaNumero = "ComprobantecNumerocompleto"
            columnaId = "ComprobantecId"
        End If

        ' The existing row is found by resolving the header id from its number inside the SQL,
        ' while the id written comes separately from @ComprobantevId. The inner IF NOT EXISTS
        ' repeats the outer test, so on the ELSE path it is always true.
        Dim insert2 As String = "
            IF EXISTS (SELECT * FROM " & tabla & " where ComprobantevId = (SELECT " & columnaId & " FROM " & tablaComprobante & " WHERE " & columnaNumero & " = @ComprobanteNumero) AND ProductoId = @ProductoId)
            BEGIN
            UPDATE " & tabla & " SET
            ProductoId = @ProductoId, 
            ComprobantevId = @ComprobantevId,
            DetallevCantidad = @DetallevCantidad,
            DetallevValor = @DetallevValor,
            DetallevEstado = @DetallevEstado,
            DetallevDescuento = @DetallevDescuento,
            DetallevTotal = @DetallevTotal,
            DetallevDescuentoporc = @DetallevDescuentoporc WHERE ComprobantevId = (SELECT " & columnaId & " FROM " & tablaComprobante & "  WHERE " & columnaNumero & " = @ComprobanteNumero) AND ProductoId = @ProductoId
            END 
            ELSE  
               BEGIN  
                 IF NOT EXISTS(SELECT * FROM " & tabla & " where ComprobantevId = (SELECT " & columnaId & " FROM " & tablaComprobante & "  WHERE " & columnaNumero & " = @ComprobanteNumero) AND ProductoId = @ProductoId)  
                    BEGIN  
                       INSERT INTO " & tabla & "(
            ProductoId,
            ComprobantevId,
            DetallevCantidad,
            DetallevValor,
            DetallevEstado,
            DetallevDescuento,
            DetallevTotal,
            DetallevDescuentoporc) 
            values(
            @ProductoId,
            @ComprobantevId,
            @DetallevCantidad,
            @DetallevValor,
            @DetallevEstado,
            @DetallevDescuento,
            @DetallevTotal,
            @DetallevDescuentoporc)
                   END 
             END 

          "

        conexion.conexion.Open()
        ' One command serves every row, with its parameters cleared and rebuilt on each pass.
        Dim cmd As New SqlCommand(insert2, conexion.conexion)

        Try
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' Cells convert implicitly; an empty cell is Nothing, which becomes 0 for the
                ' Double fields.
                Dim codigo As String = row.Cells(0).Value
                Dim cantidad As Double = row.Cells(2).Value
                Dim precio As Double = row.Cells(3).Value
                Dim descuento As Double
                Dim total As Double

                ' Label33.Text is compared with a number, so VB converts the text to Double, and
                ' non-numeric text throws InvalidCastException. Purchases with Label33 at 0 take
                ' the total from column 8 with no discount. Every other case reads the total from
                ' column 5 and the discount from column 4.
                If Form1.RadioButton6.Checked And Label33.Text = 0 Then
                    total = row.Cells(8).Value
                    descuento = 0
                ElseIf Label33.Text > 0 Then
                    total = row.Cells(5).Value
                    descuento = row.Cells(4).Value
                Else
                    total = row.Cells(5).Value
                    descuento = row.Cells(4).Value
                End If

                Dim cmdProducto = New SqlCommand("SELECT ProductoId FROM Productos where ProductoCod = @codigo", conexion.conexion)
                cmdProducto.Parameters.AddWithValue("@codigo", If(codigo, ""))
                ' A code with no product makes ExecuteScalar return Nothing, which Convert.ToInt32
                ' turns into 0.
                Dim productoId As Integer = Convert.ToInt32(cmdProducto.ExecuteScalar())

                ' Same type-to-table mapping as above, run as a plain query to get the header id
                ' value that gets written.
                Dim sqlComprobante As String = ""
                If Form1.RadioButton6.Checked Then
                    sqlComprobante = "Select ComprobantecId From ComprobanteCompras Where ComprobantecNumerocompleto = @ComprobanteNumero"
                ElseIf Form1.RadioButton2.Checked Then
                    sqlComprobante = "Select ComprobantevId From ComprobanteNota Where ComprobantevNumero = @ComprobanteNumero"
                ElseIf Form1.RadioButton8.Checked Then
                    sqlComprobante = "Select ComprobantevId From ComprobanteNotaDebito Where ComprobantevNumero = @ComprobanteNumero"
                ElseIf Form1.RadioButton9.Checked Then
                    sqlComprobante = "Select ComprobantevId From ComprobanteNotaCredito Where ComprobantevNumero = @ComprobanteNumero"
                ElseIf (Form1.RadioButton5.Checked Or Form1.RadioButton10.Checked) Then
                    sqlComprobante = "Select ComprobantevId From ComprobanteVenta Where ComprobantevNumero = @ComprobanteNumero"
                End If

                Dim cmdComprobante = New SqlCommand(sqlComprobante, conexion.conexion)
                cmdComprobante.Parameters.AddWithValue("@ComprobanteNumero", Label16.Text)
                ' Gives 0 when no header with this number exists yet, so without the header save
                ' first every line would be inserted with header id 0.
                Dim comprobanteId As Integer = Convert.ToInt32(cmdComprobante.ExecuteScalar())

                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ComprobanteNumero", Label16.Text)

                cmd.Parameters.AddWithValue("@ProductoId", productoId)
                ' For purchases with Label33 above 0, that text is written as the header id in
                ' place of the looked-up one and the discount is stored as 0; Label33 "15" ties
                ' every line to header 15.
                If Form1.RadioButton6.Checked And Label33.Text > 0 Then
                    cmd.Parameters.AddWithValue("@ComprobantevId", Label33.Text)
                    cmd.Parameters.AddWithValue("@DetallevDescuento", 0)
                    cmd.Parameters.AddWithValue("@DetallevCantidad", cantidad)
                Else
                    cmd.Parameters.AddWithValue("@ComprobantevId", comprobanteId)
                    cmd.Parameters.AddWithValue("@DetallevDescuento", descuento)
                    cmd.Parameters.AddWithValue("@DetallevCantidad", cantidad)
                End If

                cmd.Parameters.AddWithValue("@DetallevValor", precio)
                cmd.Parameters.AddWithValue("@DetallevEstado", "act")
                cmd.Parameters.AddWithValue("@DetallevTotal", total)
                ' The discount percentage is always stored as 0; only the amount in
                ' @DetallevDescuento varies.
                cmd.Parameters.AddWithValue("@DetallevDescuentoporc", 0)

                ' Each row executes on its own with no enclosing transaction, so rows saved before
                ' a failure stay saved.
                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception
            ' The error is shown and not rethrown, so the caller gets no exception. Closing here
            ' and again in Finally is harmless, since Close on a closed connection does nothing.
            System.Windows.MessageBox.Show(ex.Message)
            conexion.conexion.Close()
        Finally
            conexion.conexion.Close()

        End Try
        ' Turns the blank entry row back on. While it is present, Rows includes it, and the loop
        ' above would read its empty cells.
        DataGridView1.AllowUserToAddRows = True
    End Sub

    ''' <summary>
    ''' Writes the purchase header into tabla, inserting it the first time and overwriting it on
    ''' later saves of the same full number.
    ''' </summary>
    Sub guardadocom1(ByVal tabla As String)

        Dim clienteid As String
        Dim usuario As String
        conexion.conexion.Open()
        Try
            ' The supplier is looked up in proveedores through columns named ClienteId and
            ' ClienteCiruc; no match gives "".
            clienteid = consultarvalor("SELECT ClienteId FROM proveedores where ClienteCiruc = @ClienteCiruc", "@ClienteCiruc", TextBox1.Text)
            usuario = consultarvalor("SELECT UsuarioId FROM Usuarios where UsuarioNombre = @UsuarioNombre", "@UsuarioNombre", Form1.Label1.Text)
        Finally
            conexion.conexion.Close()
        End Try
        Dim insert As String

        ' On insert the user comes from Form1.Label4.Text through @UsuarioActual, the discount is
        ' a literal 0, type and payment form are '01', and ComprobantecNumero gets the same
        ' MetroTextBox1 text as ComprobantecDetalle. The UPDATE branch instead writes the
        ' looked-up user id and TextBox12's discount.
        insert = "IF EXISTS (SELECT ComprobantecId FROM " & tabla & " where ComprobantecNumerocompleto = @ComprobantecNumerocompleto)
BEGIN
UPDATE " & tabla & "
SET ClienteId = @ClienteId,
ComprobantecFecha = @ComprobantecFecha, 
ComprobantecSubtotal0 = @Subtotal0, 
ComprobantecSubtotal12 = @Subtotal12, 
ComprobantecDescuento = @Descuento, 
ComprobantecSubtotal = @Subtotal, 
ComprobantecIvatotal = @Ivatotal,
ComprobantecDetalle = @ComprobantecDetalle,
UsuarioId = @UsuarioId, 
ComprobantecTotal = @Total
WHERE ComprobantecNumerocompleto = @ComprobantecNumerocompleto
END
ELSE
insert into " & tabla & " 
(ClienteId, UsuarioId, ComprobantecNumerocompleto, ComprobantecFecha, ComprobantecDetalle, ComprobantecEstado, ComprobantecSubtotal0, ComprobantecSubtotal12, ComprobantecIvatotal, ComprobantecTotal, ComprobantecDescuento, ComprobantecSubtotal, ComprobantecTipo, ComprobantecFormapago, ComprobantecNumero, estado_1) 
values (@ClienteId, @UsuarioActual, @ComprobantecNumerocompleto, @ComprobantecFecha, @ComprobantecDetalle, 'act', @Subtotal0, @Subtotal12, @Ivatotal,@Total, 0, @Subtotal, '01', '01', @ComprobantecDetalle, 0)
"
        conexion.conexion.Open()
        Try
            Dim cmd As New SqlCommand(insert, conexion.conexion)
            cmd.Parameters.AddWithValue("@ComprobantecNumerocompleto", If(Label16.Text, ""))
            cmd.Parameters.AddWithValue("@ClienteId", If(clienteid, ""))
            ' The same fixed format as for sales, whatever the culture.
            cmd.Parameters.AddWithValue("@ComprobantecFecha", DateTimePicker1.Value.ToString("yyyy/MM/dd HH:mm:ss"))
            cmd.Parameters.AddWithValue("@Subtotal0", TextBox8.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Subtotal12", TextBox9.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Descuento", TextBox12.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Subtotal", TextBox10.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@Ivatotal", TextBox5.Text.Trim().Replace(",", "."))
            cmd.Parameters.AddWithValue("@ComprobantecDetalle", If(MetroTextBox1.Text, ""))
            cmd.Parameters.AddWithValue("@UsuarioId", If(usuario, ""))
            cmd.Parameters.AddWithValue("@UsuarioActual", If(Form1.Label4.Text, ""))
            cmd.Parameters.AddWithValue("@Total", TextBox11.Text.Trim().Replace(",", "."))
            cmd.ExecuteNonQuery()
        Finally
            conexion.conexion.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Subtracts each grid row's quantity (column 2) from the product with that code: stock 10 and
    ''' quantity 3 leaves 7, and quantity 5 against stock 2 leaves -3. A code with no product
    ''' matches no row and changes nothing.
    ''' </summary>
    Sub restainventario()
        ' no hay condiciones para resta stock solo actualiza el inventario
        Dim insert2 As String = "
UPDATE productos
SET 
ProductoCantidad = ProductoCantidad - @ProductoCantidad
WHERE ProductoCod = @codigo_producto
"
        conexion.conexion.Open()
        Dim cmd As New SqlCommand(insert2, conexion.conexion)
        Try
            ' An error stops the loop at the failing row, and the subtractions already run stay
            ' applied.
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim codigo As String = row.Cells(0).Value
                Dim cantidad As Double = row.Cells(2).Value

                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codigo_producto", codigo)
                cmd.Parameters.AddWithValue("@ProductoCantidad", cantidad)

                cmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            System.Windows.MessageBox.Show(ex.Message)
        Finally
            conexion.conexion.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Applies a purchase to the product catalog. Codes already present get description, cost and
    ''' status overwritten, and the row quantity is added to stock (4 in stock plus 6 bought gives
    ''' 10). New codes are inserted with default unit, category, subcategory and warehouse ids.
    ''' </summary>
    Sub guardadocom2()
        ' Each default is the first row of its table in the given order, and the shared connection
        ' is closed after each read, before the next consultatext.
        conexion.consultatext("Select Top 1 * From comp_ven_producto Order By unidad_comp_vent_cod ASC")
        Dim unidad_id As Integer = conexion.dr("comp_ven_id").ToString()
        conexion.conexion.Close()
        conexion.consultatext("Select Top 1 * From categoria_producto Order By categoria_id ASC")
        Dim categoria_id As Integer = conexion.dr("categoria_id").ToString()
        conexion.conexion.Close()
        ' The subcategory must belong to the category just read, so this lookup has to come after
        ' it; categoria_id is an Integer, so only digits are joined into the text.
        conexion.consultatext("Select Top 1 * From sub_categoria_producto where categoria_id = " & categoria_id.ToString)
        Dim sub_categoria_id As Integer = conexion.dr("sub_categoria_id").ToString()
        conexion.conexion.Close()
        conexion.consultatext("Select Top 1 * From bodega Order By bodega_id ASC")
        Dim bodega_id As Integer = conexion.dr("bodega_id").ToString()
        conexion.conexion.Close()

        Dim ivaProducto As String
        ' Any other combo text leaves ivaProducto as Nothing, and then neither price branch below
        ' runs.
        If MetroComboBox2.Text = "Sin IVA" Then
            ivaProducto = "0.00"
        ElseIf MetroComboBox2.Text = "IVA" Then
            ivaProducto = "12.00"
        End If
        ' The UPDATE branch leaves prices, IVA, units, category and warehouse as they were; only
        ' the INSERT branch uses them.
        Dim insert As String = "
IF NOT EXISTS (SELECT ProductoCod FROM productos WHERE ProductoCod=@codigo_producto) 
BEGIN
insert into Productos(
ProductoCod, 
ProductoDescripcion, 
ProductoCosto, 
ProductoPrecio1, 
ProductoPrecio2,
ProductoPrecio3,
ProductoCantidad,
ProductoIva, 
imagen_id, 
ProductoEstado, 
ProductoTipo, 
unidad_compra_id, 
unidad_venta_id, 
ProductoFabricacion, 
categoria_id, 
sub_categoria_id, 
bodega_id, 
codigo_proveedor
) 
VALUES 
(@codigo_producto, @descrip_producto, @costo, @precio1, @precio2, @precio3, @ProductoCantidad, @ProductoIva, @imagen_id, @ProductoEstado, @ProductoTipo, @unidad_compra_id, @unidad_venta_id, @ProductoFabricacion, @categoria_id, @sub_categoria_id, @bodega_id, @codigo_proveedor)
END
ELSE
BEGIN
UPDATE productos
SET 
ProductoDescripcion = @descrip_producto, 
ProductoCosto = @costo,
ProductoEstado = @ProductoEstado,
ProductoCantidad = ProductoCantidad + @ProductoCantidad
WHERE ProductoCod = @codigo_producto
END
"
        conexion.conexion.Open()
        Dim cmd As New SqlCommand(insert, conexion.conexion)

        Try
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim codigo_producto As String = row.Cells(0).Value
                Dim nombre_producto As String = row.Cells(1).Value
                Dim cant_producto As Double = row.Cells(2).Value
                Dim costo_producto As Double = row.Cells(3).Value
                Dim precio1 As Double
                Dim precio2 As Double
                Dim precio3 As Double

                ' Label33 is compared as text here, so only exactly "0" selects price columns 4, 5
                ' and 7, skipping 6, and both IVA branches read the same cells. When neither
                ' branch runs, the prices keep their default 0 for every row, since neither
                ' condition changes inside the loop.
                If ivaProducto = "12.00" And Label33.Text = "0" Then
                    precio1 = row.Cells(4).Value
                    precio2 = row.Cells(5).Value
                    precio3 = row.Cells(7).Value
                ElseIf ivaProducto = "0.00" And Label33.Text = "0" Then
                    precio1 = row.Cells(4).Value
                    precio2 = row.Cells(5).Value
                    precio3 = row.Cells(7).Value
                End If

                cmd.Parameters.Clear()

                cmd.Parameters.AddWithValue("@codigo_producto", codigo_producto)
                cmd.Parameters.AddWithValue("@descrip_producto", nombre_producto)
                cmd.Parameters.AddWithValue("@costo", costo_producto)
                cmd.Parameters.AddWithValue("@ProductoCantidad", cant_producto)
                cmd.Parameters.AddWithValue("@precio1", precio1)
                cmd.Parameters.AddWithValue("@precio2", precio2)
                cmd.Parameters.AddWithValue("@precio3", precio3)
                cmd.Parameters.AddWithValue("@ProductoIva", ivaProducto)
                ' Fixed values for new products: no image, type 0, the same unit for purchase and
                ' sale, manufacturing "0.00" and supplier code 1.
                cmd.Parameters.AddWithValue("@imagen_id", 0)
                cmd.Parameters.AddWithValue("@ProductoEstado", "act")
                cmd.Parameters.AddWithValue("@ProductoTipo", 0)
                cmd.Parameters.AddWithValue("@unidad_compra_id", unidad_id)
                cmd.Parameters.AddWithValue("@unidad_venta_id", unidad_id)
                cmd.Parameters.AddWithValue("@ProductoFabricacion", "0.00")
                cmd.Parameters.AddWithValue("@categoria_id", categoria_id)
                cmd.Parameters.AddWithValue("@sub_categoria_id", sub_categoria_id)
                cmd.Parameters.AddWithValue("@bodega_id", bodega_id)
                cmd.Parameters.AddWithValue("@codigo_proveedor", 1)

                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception
            System.Windows.MessageBox.Show(ex.Message)
        Finally

            conexion.conexion.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Records the document number under its type from Form1.Label17 and the company found by the
    ''' RUC in Form1.Label5. It always inserts, so saving the same number twice adds a second row,
    ''' and an unknown RUC gives FkEmpresa "".
    ''' </summary>
    Sub serial(ByVal tabla As String)
        conexion.conexion.Open()
        Try
            Dim EmpresaId As String = consultarvalor("SELECT EmpresaId FROM Empresas where EmpresaRuc = @EmpresaRuc", "@EmpresaRuc", Form1.Label5.Text)

            Dim insert As String
            insert = "insert into " & tabla & " (SecuencialNumero,SecuencialTipo,FkEmpresa) values (@SecuencialNumero, @SecuencialTipo , @FkEmpresa) "
            Dim cmd As New SqlCommand(insert, conexion.conexion)
            cmd.Parameters.AddWithValue("@SecuencialNumero", If(Label16.Text, ""))
            cmd.Parameters.AddWithValue("@SecuencialTipo", If(Form1.Label17.Text, ""))
            cmd.Parameters.AddWithValue("@FkEmpresa", If(EmpresaId, ""))
            cmd.ExecuteNonQuery()
        Finally
            conexion.conexion.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs a one-parameter scalar query on the already open shared connection and returns the
    ''' first column of the first row as text. Convert.ToString maps both no row (Nothing) and NULL
    ''' (DBNull) to "", so callers never get Nothing.
    ''' </summary>
    Private Function consultarvalor(ByVal sql As String, ByVal nombre As String, ByVal valor As String) As String
        Dim cmd As New SqlCommand(sql, conexion.conexion)
        cmd.Parameters.AddWithValue(nombre, If(valor, ""))
        Return Convert.ToString(cmd.ExecuteScalar())
    End Function

    ''' <summary>
    ''' IsModified is cleared both before and after opening the fresh form, so the flag ends False
    ''' whatever the new form's setup does, and then this form closes.
    ''' </summary>
    Private Sub IconButton3_Click(sender As Object, e As EventArgs) Handles IconButton3.Click
        Form1.IsModified = False
        formulario.OpenChildForm(New Crearfac())
        Form1.IsModified = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds up to 1000 ClienteCiruc values from tabla to the autocomplete list; with no ORDER BY,
    ''' the server decides which 1000 come back. Any error is swallowed, leaving the list with
    ''' whatever was added before it.
    ''' </summary>
    Private Sub getDataClienteOProveedor(ByVal dataCollection As AutoCompleteStringCollection, ByVal tabla As String)
        Try
            conexion.consulta("Select top 1000 ClienteCiruc FROM " & tabla)
            conexion.dt = New DataTable
            conexion.da.Fill(conexion.dt)
            If conexion.dt.Rows.Count > 0 Then
                For Each row As DataRow In conexion.dt.Rows
                    dataCollection.Add(row.Item(0).ToString())
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Fills the contact boxes from the first row whose ClienteCiruc matches TextBox1; if none
    ''' matches, the boxes keep their previous text. For note and sale types MetroTextBox1 also gets
    ''' ClienteCodigo, and for purchases it is left as is.
    ''' </summary>
    Private Sub llenadotexto(ByVal tabla As String)
        conexion.conexion.Open()
        Try
            Dim cmd As New SqlCommand("SELECT * FROM " & tabla & " where ClienteCiruc = @ClienteCiruc", conexion.conexion)
            cmd.Parameters.AddWithValue("@ClienteCiruc", If(TextBox1.Text, ""))
            Using lector As SqlDataReader = cmd.ExecuteReader()
                If lector.Read() Then
                    TextBox2.Text = lector("ClienteNombre").ToString()
                    TextBox3.Text = lector("ClienteTelefono").ToString()
                    TextBox4.Text = lector("ClienteDireccion").ToString()
                    TextBox13.Text = lector("ClienteEmail").ToString()
                    If Form1.RadioButton2.Checked Or Form1.RadioButton5.Checked Or Form1.RadioButton10.Checked Then
                        MetroTextBox1.Text = lector("ClienteCodigo").ToString()
                    ElseIf Form1.RadioButton6.Checked Then
                    End If

                End If
            End Using
        Finally
            conexion.conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Every note and sale type looks in Clientes and purchases look in Proveedores; with no type
    ''' checked, no lookup runs.
    ''' </summary>
    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus

        If Form1.RadioButton2.Checked = True Then
            llenadotexto("Clientes")
        ElseIf Form1.RadioButton5.Checked = True Or Form1.RadioButton10.Checked = True Then
            llenadotexto("Clientes")
        ElseIf Form1.RadioButton8.Checked = True Then
            llenadotexto("Clientes")
        ElseIf Form1.RadioButton9.Checked = True Then
            llenadotexto("Clientes")
        ElseIf Form1.RadioButton6.Checked = True Then
            llenadotexto("Proveedores")
        End If
        ' Trimming runs after the lookup, so the query saw the text as typed, spaces included.
        TextBox1.Text = TextBox1.Text.Trim()
    End Sub

End Class
