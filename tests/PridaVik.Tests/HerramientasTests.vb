Imports System.IO
Imports Domain

''' <summary>The tools window, opened from the main window's menu.</summary>
Public Class HerramientasTests
    Implements IDisposable

    ''' <summary>
    ''' Connection used to seed and restore rows directly with insertar, outside the windows under
    ''' test.
    ''' </summary>
    Private ReadOnly cx As New PridaVik.Conexion
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Textos only collects the messages
    ''' of the current test.
    ''' </summary>
    Private ReadOnly dialogos As New Dialogos
    ''' <summary>
    ''' Abrir sets this field, and EmpresaNuevaConCopiaDeProductos reassigns it. Dispose closes
    ''' whichever main window is held last, even when a test fails partway.
    ''' </summary>
    Private principal As PridaVik.Form1

    ''' <summary>
    ''' Logs in, then clicks the tools menu item. The opened form is read from PanelContenido.Tag,
    ''' so the menu handler must store the embedded form there. Any other Tag type makes CType throw
    ''' InvalidCastException.
    ''' </summary>
    Private Function Abrir(Optional usuario As String = "ADMIN", Optional clave As String = "ADMIN") As PridaVik.Herramientas
        principal = Entrar(usuario, clave)
        principal.HerramientasToolStripMenuItem.PerformClick()
        Return CType(principal.PanelContenido.Tag, PridaVik.Herramientas)
    End Function

    ''' <summary>A user of the starter company with the given password, and that user's Parametros row.</summary>
    Private Function Usuario(clave As String) As String
        ' "H" plus six hex characters of a new GUID gives a seven-character name such as
        ' "H3f9a1c", so repeated runs don't collide.
        Dim nombre = "H" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' The password is stored through SQL Server's ENCRYPTBYPASSPHRASE, and UserModel.LOGIN
        ' accepts it in that form, as ClaveNuevaSoloSiAmbasCoinciden shows. The user is active
        ' ('act') and belongs to EmpresaId 1.
        cx.insertar("INSERT INTO Usuarios (UsuarioNombre, Email, Password, Nombre_usuario, UsuarioEstado, Cedula_usuario, id_parametros, EmpresaId, rol)
VALUES ('" & nombre & "', '" & nombre & "@correo.example', ENCRYPTBYPASSPHRASE('password', '" & clave & "'), 'Usuario " & nombre & "', 'act', '1710034065', 1, 1, 'Usuario')")
        ' The identity is looked up by the generated name, which is unique, so the Parametros row
        ' can point at it.
        Dim id = Valor("SELECT UsuarioId FROM Usuarios WHERE UsuarioNombre = '" & nombre & "'")
        ' These fixed codes are what ParametrosSeLeenYSeGuardanIguales expects to see as combo box
        ' texts. sucursalgenera starts empty so that test can see saving write it.
        cx.insertar("INSERT INTO Parametros (UsuarioId, precio_factura, eniar_correo, envio_sri, impre_fac, visual_fac, impre_fac_load, visual_fac_load, producto_iva, mostrar_precio, mostrar_com_ven, empresa_parametro, acceso_parametro, producto_iva_crea, sucursalgenera)
VALUES ('" & id & "','4','3','2','3','2','4','2','2','4','3','1','1','2','')")
        Return nombre
    End Function

    <Fact>
    Public Sub ParametrosSeLeenYSeGuardanIguales()
        Dim nombre = Usuario("clave1")
        Dim id = Valor("SELECT UsuarioId FROM Usuarios WHERE UsuarioNombre = '" & nombre & "'")
        Dim campos = "precio_factura, eniar_correo, envio_sri, impre_fac, visual_fac, impre_fac_load, visual_fac_load, producto_iva, mostrar_precio, mostrar_com_ven, producto_iva_crea"
        ' CONCAT_WS joins the eleven option columns into one comma string. One comparison then
        ' shows that saving rewrote none of them with different values.
        Dim antes = Valor("SELECT CONCAT_WS(',', " & campos & ") FROM Parametros WHERE UsuarioId = '" & id & "'")
        Dim herramientas = Abrir(nombre, "clave1")
        ' Loading must turn the seeded codes into these item texts. Only four of the combo boxes
        ' are checked.
        Assert.Equal("Precio 3", herramientas.ComboBox1.Text)
        Assert.Equal("Sin IVA", herramientas.ComboBox11.Text)
        Assert.Equal("Todos los Precios", herramientas.ComboBox6.Text)
        Assert.Equal("Siempre", herramientas.ComboBox14.Text)
        ' Only ComboBox14 is changed, from "Siempre" to "Nunca". Afterwards the eleven columns
        ' must still match and sucursalgenera, seeded empty, must read "2".
        herramientas.ComboBox14.Text = "Nunca"
        Clic(herramientas.IconButton1)
        Assert.Equal(antes, Valor("SELECT CONCAT_WS(',', " & campos & ") FROM Parametros WHERE UsuarioId = '" & id & "'"))
        Assert.Equal("2", Valor("SELECT sucursalgenera FROM Parametros WHERE UsuarioId = '" & id & "'"))
        ' Textos holds the message asking the user to log out for the changes to apply.
        Assert.Contains("Parametros actualizados cierre la sesion para aplicar los cambios", dialogos.Textos)
    End Sub

    <Fact>
    Public Sub ClaveNuevaSoloSiAmbasCoinciden()
        Dim nombre = Usuario("vieja")
        Dim herramientas = Abrir(nombre, "vieja")
        ' Different texts in the two new-password boxes must be refused with a message.
        herramientas.MetroTextBox12.Text = "nueva"
        herramientas.MetroTextBox13.Text = "otra"
        Clic(herramientas.IconButton1)
        Assert.Contains("La contraseña no coincide", dialogos.Textos)
        ' The third argument is the company id, as LoginCompruebaClaveYEmpresa shows. The old
        ' password must still work after the refused change.
        Assert.True(New UserModel().LOGIN(nombre, "vieja", "1"))

        herramientas.MetroTextBox12.Text = "nueva"
        herramientas.MetroTextBox13.Text = "nueva"
        Clic(herramientas.IconButton1)
        ' The new password works and the old one fails, so the stored password was replaced rather
        ' than left alongside.
        Assert.True(New UserModel().LOGIN(nombre, "nueva", "1"))
        Assert.False(New UserModel().LOGIN(nombre, "vieja", "1"))
    End Sub

    <Fact>
    Public Sub SucursalSeCreaYLuegoCambiaSuSecuencial()
        Dim herramientas = Abrir()
        ' RUC, branch number 7 and starting sequence "007" for the branch form.
        herramientas.MetroTextBox3.Text = "1790011674001"
        herramientas.ComboBox13.Text = "7"
        herramientas.MetroTextBox15.Text = "007"
        Clic(herramientas.IconButton7)
        ' Branch rows are keyed by this computer's name and the branch number, so the test only
        ' touches its own row.
        Dim condicion = " FROM SUCURSAL WHERE ID_PC = '" & Environment.MachineName & "' AND sucursal = '7'"
        Assert.Equal("007", Valor("SELECT SECUENCIAL" & condicion))
        herramientas.MetroTextBox15.Text = "008"
        Clic(herramientas.IconButton7)
        Assert.Equal("008", Valor("SELECT SECUENCIAL" & condicion))
        ' A count of 1 proves the second save updated the row instead of adding a duplicate.
        Assert.Equal("1", Valor("SELECT COUNT(*)" & condicion))
        ' The row is removed so a rerun starts again from the creation path.
        cx.insertar("DELETE" & condicion)
    End Sub

    <Fact>
    Public Sub EmpresaNuevaConCopiaDeProductos()
        Dim codigo = "E" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Seeds a product in the starter company. Its code is later looked up inside the new
        ' company to prove the copy.
        Producto(codigo, "3.00", "0.00", 5)
        Dim herramientas = Abrir()
        Dim nombre = "EMPRESA " & codigo
        herramientas.MetroTextBox3.Text = "1790011674001"
        herramientas.MetroTextBox4.Text = "DUEÑO"
        herramientas.MetroTextBox5.Text = "nueva@correo.example"
        herramientas.MetroTextBox6.Text = nombre
        herramientas.MetroTextBox7.Text = "Cuenca"
        ' The handler receives the opened window, picks "EMPRESA DEMO" as the copy source and
        ' confirms it. It is set before anything can open that window.
        dialogos.AlAbrir = Sub(respaldo)
                               Dim elegir = CType(respaldo, PridaVik.Respaldoempresa)
                               elegir.ComboBox1.SelectedIndex = elegir.ComboBox1.FindStringExact("EMPRESA DEMO")
                               Clic(elegir.IconButton1)
                           End Sub
        herramientas.CheckBox1.Checked = True
        herramientas.CheckBox2.Checked = True
        ' With both boxes ticked, lblservercopi shows the database the products will be copied
        ' from.
        Assert.Equal("Virtual_LORVITOR_1", herramientas.lblservercopi.Text)
        Clic(herramientas.btnagregaempresa)
        Assert.Contains("La empresa, fue creada exitosamente. El usuario y clave son ADMIN", dialogos.Textos)
        ' A second click with the same name must be refused, not create a second company.
        Clic(herramientas.btnagregaempresa)
        Assert.Contains("Esta empresa ya fue creada.", dialogos.Textos)
        Dim empresas As New PridaVik.Conexion_empresa
        empresas.consultatext("SELECT user_yes_no FROM Empresa WHERE Nombre_empresa = '" & nombre & "'")
        ' user_yes_no is used as the SQL Server host in the company's connection string (see
        ' ElegirEmpresaEscribeSuConexion), so it must hold this machine's name.
        Assert.Equal(Environment.MachineName, empresas.dr(0).ToString())
        ' The connection used for the read is closed before leaving the window.
        empresas.conexion.Close()
        principal.Close()

        ' The default login form is taken now so the Finally block can reset its company choice.
        Dim sesion = PridaVik.My.MyProject.Forms.Sesion
        Try
            ' Logs in as ADMIN, the user the success message promises, but into the new company.
            principal = Entrar("ADMIN", "ADMIN", nombre)
            Assert.True(principal.Visible)
            Assert.Equal(nombre, principal.Label6.Text)
            ' The copied product and the "CONSUMIDOR FINAL" client with id 9999999999 must exist
            ' in the new company's data.
            Assert.Equal("Producto " & codigo, Valor("SELECT ProductoDescripcion FROM Productos WHERE ProductoCod = '" & codigo & "'"))
            Assert.Equal("CONSUMIDOR FINAL", Valor("SELECT ClienteNombre FROM Clientes WHERE ClienteCiruc = '9999999999'"))
        Finally
            principal.Close()
            ' Choosing "EMPRESA DEMO" again rewrites the connection file to the starter company,
            ' so later tests don't log into the new one.
            sesion.ComboBox1.SelectedIndex = sesion.ComboBox1.FindStringExact("EMPRESA DEMO")
        End Try
    End Sub

    ''' <summary>Clicks the starter company in the company list, as the user does.</summary>
    Private Shared Sub ElegirEmpresaDemo(herramientas As PridaVik.Herramientas)
        Dim grid = herramientas.DataGridView1
        ' Selects the row whose first cell reads "EMPRESA DEMO". First throws if no such row
        ' exists.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "EMPRESA DEMO").Cells(0)
        ' OnCellContentClick is protected, so it is called by reflection. This raises
        ' CellContentClick as a mouse click would; setting CurrentCell alone does not.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, grid.CurrentRow.Index)})
    End Sub

    <Fact>
    Public Sub EmpresaElegidaMuestraSoloSusDatosDeFacturacion()
        ' The stored logo path is kept so the Finally block can put it back.
        Dim logo = Valor("SELECT Dfeimagen FROM Tbdatosfacturacionelectronicas WHERE FkEmpresa = 1")
        Dim herramientas = Abrir()
        Try
            ElegirEmpresaDemo(herramientas)
            Assert.Equal(logo, herramientas.MetroTextBox8.Text)
            Assert.NotNull(herramientas.Picture.Image)

            ' An image path that doesn't exist must produce a message naming the path and leave
            ' the picture box empty.
            cx.insertar("UPDATE Tbdatosfacturacionelectronicas SET Dfeimagen = 'C:\TELLAREX\no_existe.png' WHERE FkEmpresa = 1")
            ElegirEmpresaDemo(herramientas)
            Assert.Contains("La ruta de la imagen no existe: C:\TELLAREX\no_existe.png", dialogos.Textos)
            Assert.Null(herramientas.Picture.Image)

            ' Moving the row to company 99 leaves company 1 without invoicing data, so the fields
            ' fall back to "no".
            cx.insertar("UPDATE Tbdatosfacturacionelectronicas SET FkEmpresa = 99 WHERE FkEmpresa = 1")
            ElegirEmpresaDemo(herramientas)
            Assert.Equal("no", herramientas.MetroTextBox8.Text)
            Assert.Equal("no", herramientas.MetroTextBox1.Text)
        Finally
            ' Matching both 1 and 99 restores the row whichever step the test stopped at.
            cx.insertar("UPDATE Tbdatosfacturacionelectronicas SET FkEmpresa = 1, Dfeimagen = '" & logo & "' WHERE FkEmpresa IN (1, 99)")
        End Try
    End Sub

    <Fact>
    Public Sub SerialDemoYSerialDesconocido()
        Dim herramientas = Abrir()
        Try
            ' IconButton2 opens the serial window through its default instance, read on the next
            ' line.
            Clic(herramientas.IconButton2)
            Dim registro = PridaVik.My.MyProject.Forms.RegistraSerialForm
            registro.txtSerial.Text = "DEMO"
            Clic(registro.btnRegistro)
            ' "DEMO" is accepted and stored as the serial key.
            Assert.Equal("DEMO", Valor("SELECT clave_gen FROM SERIAL ORDER BY id_serial"))
            registro.txtSerial.Text = "ABCD-1234-EFGH"
            Clic(registro.btnRegistro)
            ' An unknown serial is refused with a message.
            Assert.Contains("Este Serial no es válido!", dialogos.Textos)
        Finally
            ' Restoring 'ok' keeps true the Label12 check in
            ' AdminEntraAlMenuYCerrarloVuelveAlLogin.
            cx.insertar("UPDATE SERIAL SET clave_gen = 'ok' WHERE clave_gen = 'DEMO'")
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogos.Dispose()
        ' principal is still Nothing if the test failed before Abrir logged in.
        If principal IsNot Nothing Then principal.Close()
    End Sub

End Class
