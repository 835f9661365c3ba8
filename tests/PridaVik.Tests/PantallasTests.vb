''' <summary>Warehouses, units and the stock quantity window, opened as the program opens them.</summary>
Public Class PantallasTests
    Implements IDisposable

    Private ReadOnly cx As New PridaVik.Conexion
    ''' <summary>
    ''' Each test instance starts logged in, and Dispose closes the window.
    ''' </summary>
    Private ReadOnly principal As PridaVik.Form1 = Entrar()
    Private ReadOnly dialogos As New Dialogos

    Private Shared Sub Elegir(grid As DataGridView, columna As Integer, valor As String)
        ' Values are compared after Trim because stored text can carry trailing spaces, as the
        ' address checks below also show. First throws when no row matches.
        Dim fila = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(columna).Value).Trim() = valor)
        ' Setting CurrentCell moves the selection to that row, which the window's buttons act on.
        grid.CurrentCell = fila.Cells(1)
    End Sub

    <Fact>
    Public Sub BodegaSeCreaEditaYAlEliminarlaSusProductosPasanAOtra()
        principal.BodegasToolStripMenuItem.PerformClick()
        Dim bodegas = Application.OpenForms.OfType(Of PridaVik.Crea_bodega)().Single()
        ' The warehouse window disables the main window until it is closed with IconButton1.
        Assert.False(principal.Enabled)
        Dim codigo = "B" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' IconButton8 starts a new entry and IconButton5 saves it.
        Clic(bodegas.IconButton8)
        bodegas.MetroTextBox1.Text = codigo
        bodegas.MetroTextBox2.Text = "Bodega " & codigo
        bodegas.MetroTextBox3.Text = "022"
        bodegas.MetroTextBox4.Text = "Av. Norte"
        Clic(bodegas.IconButton5)
        Dim id = Valor("SELECT bodega_id FROM bodega WHERE codigo_bodega = '" & codigo & "'")
        Assert.Equal("Av. Norte", Valor("SELECT direccion FROM bodega WHERE bodega_id = " & id).Trim())

        Elegir(bodegas.DataGridView1, 1, codigo)
        ' IconButton7 loads the selected row into the text boxes for editing.
        Clic(bodegas.IconButton7)
        Assert.Equal("Av. Norte", bodegas.MetroTextBox4.Text.Trim())
        bodegas.MetroTextBox2.Text = "Bodega editada"
        Clic(bodegas.IconButton5)
        Assert.Equal("Bodega editada", Valor("SELECT Nombre_bodega FROM bodega WHERE bodega_id = " & id).Trim())
        Assert.Equal("Av. Norte", Valor("SELECT direccion FROM bodega WHERE bodega_id = " & id).Trim())
        ' One row with the code proves the edit updated the row rather than inserting another.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM bodega WHERE codigo_bodega = '" & codigo & "'"))

        Elegir(bodegas.DataGridView1, 1, codigo)
        Clic(bodegas.IconButton7)
        ' Pressing IconButton8 after loading a row switches back to creating. The saved entry is
        ' new and the edited row is left untouched.
        Clic(bodegas.IconButton8)
        bodegas.MetroTextBox1.Text = "N" & codigo
        bodegas.MetroTextBox2.Text = "Bodega nueva"
        bodegas.MetroTextBox4.Text = "Av. Sur"
        Clic(bodegas.IconButton5)
        Assert.Equal("Bodega editada", Valor("SELECT Nombre_bodega FROM bodega WHERE bodega_id = " & id).Trim())
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM bodega WHERE codigo_bodega = 'N" & codigo & "'"))
        principal.BodegasToolStripMenuItem.PerformClick()
        ' Opening the menu again adds another instance, so Last takes the newest. Its ComboBox1
        ' must list every warehouse.
        bodegas = Application.OpenForms.OfType(Of PridaVik.Crea_bodega)().Last()
        Assert.Equal(Valor("SELECT COUNT(*) FROM bodega"), bodegas.ComboBox1.Items.Count.ToString())

        Producto("P" & codigo, "1", "0.00", 1)
        ' A product is placed in this warehouse so deleting the warehouse has something to move.
        cx.insertar("UPDATE Productos SET bodega_id = " & id & " WHERE ProductoCod = 'P" & codigo & "'")
        Elegir(bodegas.DataGridView1, 1, codigo)
        ' Answers Yes to the confirmation message.
        dialogos.Respuesta = DialogResult.Yes
        Clic(bodegas.IconButton6)
        Clic(bodegas.IconButton6)
        Assert.Contains("Bodega eliminada exitosamente", dialogos.Textos)
        Assert.Null(Valor("SELECT bodega_id FROM bodega WHERE bodega_id = " & id))
        ' The product must now point at the warehouse shown in ComboBox1.
        Assert.Equal(Valor("SELECT bodega_id FROM bodega WHERE Nombre_bodega = '" & bodegas.ComboBox1.Text & "'"),
                     Valor("SELECT bodega_id FROM Productos WHERE ProductoCod = 'P" & codigo & "'"))
        Clic(bodegas.IconButton1)
        Assert.True(principal.Enabled)
    End Sub

    <Fact>
    Public Sub UnidadSeAgregaYSeElimina()
        principal.UnidadesToolStripMenuItem.PerformClick()
        Dim unidades = Application.OpenForms.OfType(Of PridaVik.Crea_uni_tipo)().Single()
        Dim codigo = "U" & Guid.NewGuid().ToString("N").Substring(0, 5)
        Clic(unidades.IconButton8)
        unidades.MetroTextBox1.Text = codigo
        unidades.MetroTextBox2.Text = "Unidad de prueba"
        Clic(unidades.IconButton5)
        ' A saved unit appears as one row in comp_ven_producto.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM comp_ven_producto WHERE unidad_comp_vent_cod = '" & codigo & "'"))

        unidades.DataGridView1.CurrentCell = Nothing
        ' Deleting with no cell selected must pass without an exception before the real deletion.
        Clic(unidades.IconButton6)
        Elegir(unidades.DataGridView1, 1, codigo)
        Clic(unidades.IconButton6)
        Assert.Contains("Unidad de medida eliminado correctamente", dialogos.Textos)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM comp_ven_producto WHERE unidad_comp_vent_cod = '" & codigo & "'"))
        Clic(unidades.IconButton1)
    End Sub

    <Fact>
    Public Sub CantidadDelProductoDesdeElMenu()
        ' The code holds an apostrophe. SQL text doubles it to '', while Label2 must show the raw
        ' code.
        Dim codigo = "Q'" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Producto(codigo.Replace("'", "''"), "1", "0.00", 3)
        dialogos.AlAbrir = Escribe(codigo)
        principal.CantidadProductoToolStripMenuItem.PerformClick()
        Dim cantidad = Application.OpenForms.OfType(Of PridaVik.prodagotadoono)().Single()
        Assert.Equal(codigo, cantidad.Label2.Text)
        cantidad.TextBox1.Text = "7"
        Clic(cantidad.IconButton1)
        ' The comma is replaced so the check holds under cultures that write decimals with a
        ' comma.
        Assert.Equal("7.00", Valor("SELECT ProductoCantidad FROM Productos WHERE ProductoCod = '" & codigo.Replace("'", "''") & "'").Replace(",", "."))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogos.Dispose()
        principal.Close()
    End Sub

End Class
