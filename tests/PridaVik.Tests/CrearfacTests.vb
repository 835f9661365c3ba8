''' <summary>The sales and purchase screen, opened from the main window's menu.</summary>
Public Class CrearfacTests
    Implements IDisposable

    ''' <summary>
    ''' Used to insert clients and providers straight into the database, bypassing the screens.
    ''' </summary>
    Private ReadOnly cx As New PridaVik.Conexion
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test logs in again and Dispose closes
    ''' this window.
    ''' </summary>
    Private ReadOnly principal As PridaVik.Form1 = Entrar()
    Private ReadOnly dialogos As New Dialogos

    ''' <summary>
    ''' Invoices, debit notes and purchases all open as a Crearfac, which the menu leaves in
    ''' PanelContenido.Tag.
    ''' </summary>
    Private Function Abrir(menu As ToolStripMenuItem) As PridaVik.Crearfac
        menu.PerformClick()
        Return CType(principal.PanelContenido.Tag, PridaVik.Crearfac)
    End Function

    <Fact>
    Public Sub FacturaDeDosProductosSeGuarda()
        ' A random suffix keeps the product codes of this run apart from those of earlier runs in
        ' the shared database.
        Dim sufijo = Guid.NewGuid().ToString("N").Substring(0, 6)
        Producto("A" & sufijo, "10.00", "12.00", 20)
        Producto("B" & sufijo, "2.50", "0.00", 20)
        Dim fac = Abrir(principal.FacturaToolStripMenuItem)
        ' The document number is read before saving; it finds the saved record and is checked to
        ' change afterwards.
        Dim numero = fac.Label16.Text
        fac.MetroComboBox3.Text = "No imprimir"
        fac.TextBox1.Text = "9999999999"
        ' Enter on the consumer identification fills in CONSUMIDOR FINAL, as the next assertion
        ' checks.
        Tecla(fac.TextBox1, ChrW(Keys.Enter))
        Assert.Equal("CONSUMIDOR FINAL", fac.TextBox2.Text)
        ' Each code goes into the grid's new row, so A lands in row 0 and B in row 1.
        EscribirNueva(fac.DataGridView1, 0, "A" & sufijo)
        EscribirNueva(fac.DataGridView1, 0, "B" & sufijo)
        Assert.Equal("Producto B" & sufijo, fac.DataGridView1.Rows(1).Cells(1).Value)
        Escribir(fac.DataGridView1, 1, 2, "2")
        ' 10.00 for one A plus 2 × 2.50 for B gives 15.00; IVA is already included in A's price.
        Assert.Equal(15.0, CDbl(fac.TextBox11.Text), 2)

        Clic(fac.IconButton7)

        Dim id = Valor("SELECT ComprobantevId FROM ComprobanteVenta WHERE ComprobantevNumero = '" & numero & "'")
        Assert.NotNull(id)
        ' Replace turns a decimal comma into a point, so the check holds whatever separator the
        ' database text uses.
        Assert.Equal("15.00", Valor("SELECT ComprobantevTotal FROM ComprobanteVenta WHERE ComprobantevId = " & id).Replace(",", "."))
        Assert.Equal("2", Valor("SELECT COUNT(*) FROM DetalleVenta WHERE ComprobantevId = " & id))
        ' Stock of 20 drops by the quantities sold: 20 − 1 = 19 for A and 20 − 2 = 18 for B.
        Assert.Equal("19.00", Valor("SELECT ProductoCantidad FROM Productos WHERE ProductoCod = 'A" & sufijo & "'").Replace(",", "."))
        Assert.Equal("18.00", Valor("SELECT ProductoCantidad FROM Productos WHERE ProductoCod = 'B" & sufijo & "'").Replace(",", "."))
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM Secuencials WHERE SecuencialNumero = '" & numero & "'"))
        Assert.NotEqual(numero, fac.Label16.Text)
        ' Saving must not show any message box.
        Assert.Empty(dialogos.Textos)
    End Sub

    <Fact>
    Public Sub BuscarProductoLoAgregaAlDocumento()
        Dim codigo = "F" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Producto(codigo, "3.00", "0.00", 5)
        Dim fac = Abrir(principal.FacturaToolStripMenuItem)
        Clic(fac.IconButton5)
        ' IconButton5 opens the product search as a separate form; Single fails unless exactly one
        ' is open.
        Dim busqueda = Application.OpenForms.OfType(Of PridaVik.Busqueda_produc)().Single()
        ' The filter text matches the middle of the description "Producto F…", so the search does
        ' not only match from the start.
        busqueda.MetroTextBox1.Text = "ducto " & codigo
        Assert.Equal(1, busqueda.DataGridView1.Rows.Count)
        Clic(busqueda.IconButton1)
        Assert.Equal(codigo, fac.DataGridView1.Rows(0).Cells(0).Value)
        Assert.Equal(3.0, CDbl(fac.DataGridView1.Rows(0).Cells(3).Value), 2)
        ' The total text uses a decimal comma.
        Assert.Equal("3,00", fac.TextBox11.Text)
        Clic(busqueda.IconButton2)
        Assert.Empty(Application.OpenForms.OfType(Of PridaVik.Busqueda_produc)())
    End Sub

    <Fact>
    Public Sub NotaDeDebitoSeGuardaSinImprimir()
        Dim codigo = "D" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Producto(codigo, "3.00", "0.00", 5)
        Dim nota = Abrir(principal.NotaDebitoToolStripMenuItem)
        Dim numero = nota.Label16.Text
        ' A 58 mm format is chosen but CheckBox1 is cleared, and the test then expects the note to
        ' be saved with no message box.
        nota.MetroComboBox3.Text = "Punto Venta 58mm"
        nota.CheckBox1.Checked = False
        nota.TextBox1.Text = "9999999999"
        Tecla(nota.TextBox1, ChrW(Keys.Enter))
        EscribirNueva(nota.DataGridView1, 0, codigo)
        Clic(nota.IconButton7)
        Dim id = Valor("SELECT ComprobantevId FROM ComprobanteNotaDebito WHERE ComprobantevNumero = '" & numero & "'")
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM DetalleDebito WHERE ComprobantevId = " & id))
        Assert.Empty(dialogos.Textos)
    End Sub

    <Fact>
    Public Sub CerrarElDocumentoConCambiosNoVuelveAPreguntar()
        ' Typing a client identification gives the invoice unsaved changes, and Yes answers the
        ' question about closing it.
        Dim fac = Abrir(principal.FacturaToolStripMenuItem)
        fac.TextBox1.Text = "9999999999"
        dialogos.Respuesta = DialogResult.Yes
        principal.ClientesToolStripMenuItem.PerformClick()
        principal.ProveedoresToolStripMenuItem.PerformClick()
        ' The first menu click asks once and closes the invoice; the second finds no invoice open
        ' and asks nothing more.
        Assert.Equal({"El documento actual tiene cambios sin guardar. ¿Desea cerrarlo?"}, dialogos.Textos)
        Assert.IsType(Of PridaVik.Panel_cliente)(principal.PanelContenido.Tag)
    End Sub

    <Fact>
    Public Sub CompraCreaElProductoNuevoYSumaAlExistente()
        Dim codigo = "N" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' One provider serves both purchases and is found by its RUC on Enter.
        cx.insertar("INSERT INTO proveedores (ClienteCiruc, ClienteNombre, ClienteEstado) VALUES ('1790011674001', 'PROVEEDOR DEMO', 'act')")
        ' The first purchase creates the new product with 5 units; the second adds 3 more to it.
        For Each cantidad In {"5", "3"}
            Dim compra = Abrir(principal.CompraToolStripMenuItem)
            Dim numero = compra.Label16.Text
            compra.TextBox1.Text = "1790011674001"
            Tecla(compra.TextBox1, ChrW(Keys.Enter))
            Assert.Equal("PROVEEDOR DEMO", compra.TextBox2.Text)
            compra.MetroTextBox1.Text = "FAC-" & cantidad
            ' The row is added by hand and filled cell by cell through Escribir, so the grid's
            ' CellEndEdit runs after each value.
            compra.DataGridView1.Rows.Add()
            Escribir(compra.DataGridView1, 0, 0, codigo)
            Escribir(compra.DataGridView1, 0, 1, "Compra " & codigo)
            Escribir(compra.DataGridView1, 0, 2, cantidad)
            ' Column 3 is the unit cost; columns 4 and 7 become ProductoPrecio1 and
            ' ProductoPrecio3, as checked after the loop.
            Escribir(compra.DataGridView1, 0, 3, "4.00")
            Escribir(compra.DataGridView1, 0, 4, "6")
            Escribir(compra.DataGridView1, 0, 5, "7")
            Escribir(compra.DataGridView1, 0, 7, "8")
            Clic(compra.IconButton7)
            ' 5 × 4.00 = 20.00 for the first purchase and 3 × 4.00 = 12.00 for the second.
            Dim total = CInt(cantidad) * 4
            Assert.Equal(CStr(total) & ".00", Valor("SELECT DetallevTotal FROM DetalleCompra D INNER JOIN ComprobanteCompras C ON D.ComprobantevId = C.ComprobantecId WHERE C.ComprobantecNumerocompleto = '" & numero & "'").Replace(",", "."))
            Assert.Equal(Date.Today, CDate(Valor("SELECT ComprobantecFecha FROM ComprobanteCompras WHERE ComprobantecNumerocompleto = '" & numero & "'")).Date)
        Next
        Assert.Equal("6.00", Valor("SELECT ProductoPrecio1 FROM Productos WHERE ProductoCod = '" & codigo & "'").Replace(",", "."))
        Assert.Equal("8.00", Valor("SELECT ProductoPrecio3 FROM Productos WHERE ProductoCod = '" & codigo & "'").Replace(",", "."))
        ' Quantity 5 + 3 = 8: the second purchase adds to the product instead of creating another
        ' one.
        Assert.Equal("8.00", Valor("SELECT ProductoCantidad FROM Productos WHERE ProductoCod = '" & codigo & "'").Replace(",", "."))
        Assert.Empty(dialogos.Textos)
    End Sub

    <Fact>
    Public Sub TotalesConDescuentoConComaYEliminarFila()
        Dim sufijo = Guid.NewGuid().ToString("N").Substring(0, 6)
        Producto("C" & sufijo, "10.00", "12.00", 20)
        Producto("D" & sufijo, "2.50", "0.00", 20)
        Dim fac = Abrir(principal.FacturaToolStripMenuItem)
        fac.DataGridView1.Rows.Add()
        Escribir(fac.DataGridView1, 0, 0, "C" & sufijo)
        fac.DataGridView1.Rows.Add()
        Escribir(fac.DataGridView1, 1, 0, "D" & sufijo)
        Escribir(fac.DataGridView1, 1, 2, "2")
        ' A discount of 0,50, written with a decimal comma, is typed into row 0 (product C).
        Escribir(fac.DataGridView1, 0, 4, "0,50")
        ' Taxed 9,50 holds 8,26 plus 15 % IVA 1,24; the 0 % row is 5,00.
        Assert.Equal("5,00", fac.TextBox8.Text)
        Assert.Equal("8,26", fac.TextBox9.Text)
        Assert.Equal("1,24", fac.TextBox5.Text)
        Assert.Equal("0,50", fac.TextBox12.Text)
        ' 10,00 + 5,00 − 0,50 discount = 14,50.
        Assert.Equal("14,50", fac.TextBox11.Text)

        ' Raises the grid's cell-content click on the Eliminar column of row 0, as a click on its
        ' delete button would, which removes product C.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fac.DataGridView1, {New DataGridViewCellEventArgs(fac.Eliminar.Index, 0)})
        ' What remains is D's row plus the grid's empty new row, and the total falls to D's 5,00
        ' alone.
        Assert.Equal(2, fac.DataGridView1.Rows.Count)
        Assert.Equal("5,00", fac.TextBox11.Text)
    End Sub

    <Fact>
    Public Sub CreaYEditaUnCliente()
        principal.ClientesToolStripMenuItem.PerformClick()
        Dim panel = CType(principal.PanelContenido.Tag, PridaVik.Panel_cliente)
        ' IconButton1 replaces the clients panel with an empty client form.
        Clic(panel.IconButton1)
        Dim ficha = CType(principal.PanelContenido.Tag, PridaVik.Crea_Clientes)
        Dim cedula = "17" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ficha.TextBox1.Text = cedula
        ficha.TextBox2.Text = "CLIENTE NUEVO"
        ficha.TextBox4.Text = "nuevo@correo.example"
        Clic(ficha.IconButton1)
        ' The new client must be stored with state act.
        Dim id = Valor("SELECT ClienteId FROM Clientes WHERE ClienteCiruc = '" & cedula & "' AND ClienteEstado = 'act'")
        Assert.NotNull(id)

        Dim edicion As New PridaVik.Crea_Clientes
        ' Label24 is set to the client's id before Show, and the form then loads that client, as
        ' the next assertion checks.
        edicion.Label24.Text = id
        edicion.Show()
        Assert.Equal("CLIENTE NUEVO", edicion.TextBox2.Text)
        edicion.TextBox2.Text = "CLIENTE EDITADO"
        Clic(edicion.IconButton1)
        Assert.Equal("CLIENTE EDITADO", Valor("SELECT ClienteNombre FROM Clientes WHERE ClienteId = " & id))
        ' Saving the edit updates the existing client: there is still one row for the cédula.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM Clientes WHERE ClienteCiruc = '" & cedula & "'"))
    End Sub

    <Fact>
    Public Sub EliminarMarcaAlClienteInactivo()
        Dim cedula = "17" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The client starts inactive (ina), so it only appears after the inactive filter is
        ' chosen.
        cx.insertar("INSERT INTO Clientes (ClienteCiruc, ClienteNombre, ClienteEstado) VALUES ('" & cedula & "', 'CLIENTE RETIRADO', 'ina')")
        principal.ClientesToolStripMenuItem.PerformClick()
        Dim panel = CType(principal.PanelContenido.Tag, PridaVik.Panel_cliente)
        panel.MetroComboBox1.Text = "Clientes Inactivos"
        ' Selects the grid row whose column 1 holds the cédula; First throws if the filter did not
        ' list it.
        panel.DataGridView1.CurrentCell = panel.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = cedula).Cells(1)
        ' IconButton4 on the clients panel marks the client as eli.
        Clic(panel.IconButton4)
        Assert.Equal("eli", Valor("SELECT ClienteEstado FROM Clientes WHERE ClienteCiruc = '" & cedula & "'"))
    End Sub

    <Fact>
    Public Sub RetirarEnProveedoresMarcaAlProveedor()
        Dim cedula = "17" & Guid.NewGuid().ToString("N").Substring(0, 8)
        cx.insertar("INSERT INTO proveedores (ClienteCiruc, ClienteNombre, ClienteEstado) VALUES ('" & cedula & "', 'PROVEEDOR [" & cedula & "]', 'act')")
        principal.ProveedoresToolStripMenuItem.PerformClick()
        Dim panel = CType(principal.PanelContenido.Tag, PridaVik.Panel_cliente)
        ' A filter made of [ and * gives an empty grid, and the buttons below are then pressed
        ' with no row to act on.
        panel.MetroTextBox1.Text = "[Z*"
        Assert.Equal(0, panel.DataGridView1.Rows.Count)
        Clic(panel.IconButton3)
        Clic(panel.IconButton2)
        panel.MetroTextBox1.Text = "[" & cedula & "]"
        ' The name holds the brackets, and exactly one row matches, so the brackets in the filter
        ' are matched as plain text.
        Assert.Equal(cedula, CStr(panel.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single().Cells(1).Value))
        panel.DataGridView1.CurrentCell = panel.DataGridView1.Rows(0).Cells(1)
        ' IconButton3 on the providers panel marks the selected provider as ina.
        Clic(panel.IconButton3)
        Assert.Equal("ina", Valor("SELECT ClienteEstado FROM proveedores WHERE ClienteCiruc = '" & cedula & "'"))
    End Sub

    ''' <summary>
    ''' Stops answering message boxes before the main window is closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        dialogos.Dispose()
        principal.Close()
    End Sub

End Class
