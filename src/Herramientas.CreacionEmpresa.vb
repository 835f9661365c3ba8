' This code runs the settings and company-creation actions of a Windows form.
' iniciousuarioparametrofactura reads the current user's Parametros, Usuarios and SUCURSAL rows
' through the shared conexion object and turns each stored numeric code into the text shown in a
' combo box. btnagregaempresa_Click uses one connection to the catalog server for its first steps:
' it checks the company name, picks a free database name, creates that database and adds the
' company's row to Empresa. CrearTablasbase and the Insertar methods then each open their own
' connection to the new database to write its starting rows. Products can optionally be copied
' from another database. The insert methods read the form's text boxes directly, so those boxes
' must be filled before the button is pressed.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Drawing.Printing
Imports MetroFramework
Imports System.Security.Policy
Imports MetroFramework.Forms


Partial Public Class Herramientas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three lookups in sequence. The first reads Parametros for the user id in Form1.Label4,
    ''' the second reads Usuarios for the name in Form1.Label1, and the third reads SUCURSAL for the
    ''' PC id in Form1.Label11. Each lookup reads its columns right after consultatext and closes
    ''' conexion.conexion before the next lookup reuses the same object. A code with no matching
    ''' branch leaves its combo box unchanged.
    ''' </summary>
    Public Sub iniciousuarioparametrofactura()
        Me.conexion.consultatext("SELECT * FROM Parametros where UsuarioId = '" & LiteralSql(Form1.Label4.Text) & "'")

        ' A NULL column becomes an empty string here, and CInt raises an exception on it, so each
        ' of these columns must hold a number for the form to load.
        Dim precio_factura As Integer = CInt(conexion.dr.Item("precio_factura").ToString())
        Dim eniar_correo As Integer = CInt(conexion.dr.Item("eniar_correo").ToString())
        Dim envio_sri As Integer = CInt(conexion.dr.Item("envio_sri").ToString())
        Dim impre_fac As Integer = CInt(conexion.dr.Item("impre_fac").ToString())
        Dim visual_fac As Integer = CInt(conexion.dr.Item("visual_fac").ToString())
        Dim impre_fac_load As Integer = CInt(conexion.dr.Item("impre_fac_load").ToString())
        Dim visual_fac_load As Integer = CInt(conexion.dr.Item("visual_fac_load").ToString())
        Dim producto_iva As Integer = CInt(conexion.dr.Item("producto_iva").ToString())
        Dim producto_iva_crea As Integer = CInt(conexion.dr.Item("producto_iva_crea").ToString())
        Dim mostrar_precio As Integer = CInt(conexion.dr.Item("mostrar_precio").ToString())
        Dim mostrar_com_ven As Integer = CInt(conexion.dr.Item("mostrar_com_ven").ToString())
        Dim empresa_parametro As Integer = CInt(conexion.dr.Item("empresa_parametro").ToString())
        Dim acceso_parametro As Integer = CInt(conexion.dr.Item("acceso_parametro").ToString())
        ' TryCast gives Nothing when the column is not a string, which includes DBNull. The branch
        ' below treats that case as an empty value.
        sucursalgenera = TryCast(conexion.dr.Item("sucursalgenera"), String)
        ' The connection is closed before any form work so that the next consultatext call starts
        ' fresh on the same conexion object.
        conexion.conexion.Close()


        TextBox1.Text = Sesion.ivaempresa

        ' The stored code is one more than the price number shown. For example, 3 becomes "Precio
        ' 2" and 1 means "Automatico".
        If precio_factura = 1 Then
            ComboBox1.Text = "Automatico"
        ElseIf precio_factura = 2 Then
            ComboBox1.Text = "Precio 1"
        ElseIf precio_factura = 3 Then
            ComboBox1.Text = "Precio 2"
        ElseIf precio_factura = 4 Then
            ComboBox1.Text = "Precio 3"
        End If

        If eniar_correo = 1 Then
            ComboBox2.Text = "Automatico"
        ElseIf eniar_correo = 2 Then
            ComboBox2.Text = "Siempre"
        ElseIf eniar_correo = 3 Then
            ComboBox2.Text = "Nunca"
        End If


        If envio_sri = 1 Then
            ComboBox3.Text = "Automatico"
        ElseIf envio_sri = 2 Then
            ComboBox3.Text = "Al Darle ENVIAR"
        End If


        ' impre_fac and impre_fac_load use the same four-label table. The first fills ComboBox4
        ' and the second fills ComboBox9.
        If impre_fac = 1 Then
            ComboBox4.Text = "Punto de Venta 58mm"
        ElseIf impre_fac = 2 Then
            ComboBox4.Text = "Punto de Venta 80mm"
        ElseIf impre_fac = 3 Then
            ComboBox4.Text = "Formato A4"
        ElseIf impre_fac = 4 Then
            ComboBox4.Text = "Nunca"
        End If

        If visual_fac = 1 Then
            ComboBox5.Text = "Si"
        ElseIf visual_fac = 2 Then
            ComboBox5.Text = "No"
        End If

        If impre_fac_load = 1 Then
            ComboBox9.Text = "Punto de Venta 58mm"
        ElseIf impre_fac_load = 2 Then
            ComboBox9.Text = "Punto de Venta 80mm"
        ElseIf impre_fac_load = 3 Then
            ComboBox9.Text = "Formato A4"
        ElseIf impre_fac_load = 4 Then
            ComboBox9.Text = "Nunca"
        End If


        If visual_fac_load = 1 Then
            ComboBox10.Text = "Si"
        ElseIf visual_fac_load = 2 Then
            ComboBox10.Text = "No"
        End If

        ' producto_iva fills ComboBox11 and producto_iva_crea fills ComboBox7, both with the same
        ' IVA / Sin IVA pair.
        If producto_iva = 1 Then
            ComboBox11.Text = "IVA"
        ElseIf producto_iva = 2 Then
            ComboBox11.Text = "Sin IVA"
        End If

        If producto_iva_crea = 1 Then
            ComboBox7.Text = "IVA"
        ElseIf producto_iva_crea = 2 Then
            ComboBox7.Text = "Sin IVA"
        End If


        If mostrar_precio = 1 Then
            ComboBox6.Text = "Solo Precio 1"
        ElseIf mostrar_precio = 2 Then
            ComboBox6.Text = "Solo Precio 2"
        ElseIf mostrar_precio = 3 Then
            ComboBox6.Text = "Solo Precio 3"
        ElseIf mostrar_precio = 4 Then
            ComboBox6.Text = "Todos los Precios"
        End If


        If mostrar_com_ven = 1 Then
            ComboBox8.Text = "Compra"
        ElseIf mostrar_com_ven = 2 Then
            ComboBox8.Text = "Venta"
        ElseIf mostrar_com_ven = 3 Then
            ComboBox8.Text = "Ambos"
        End If

        ' Setting Parent to Nothing takes each tab page out of its tab control. This only happens
        ' for code 2, and any other value leaves all three pages visible.
        If acceso_parametro = 2 Then
            TabPage5.Parent = Nothing
            TabPage8.Parent = Nothing
            TabPage6.Parent = Nothing
        End If


        ' VB treats Nothing as equal to "", so a NULL column shows "Siempre". A string such as "2"
        ' is converted to a number for the comparison and shows "Nunca".
        If sucursalgenera = "" OrElse sucursalgenera = 1 Then
            ComboBox14.Text = "Siempre"
        ElseIf sucursalgenera = 2 Then
            ComboBox14.Text = "Nunca"
        End If

        ' Usuarios is matched by the user's name text, not by the id used for Parametros above.
        ' Both labels must therefore describe the same user.
        Me.conexion.consultatext("SELECT * FROM Usuarios where UsuarioNombre = '" & LiteralSql(Form1.Label1.Text) & "'")
        MetroTextBox14.Text = conexion.dr.Item("UsuarioNombre").ToString()
        MetroTextBox11.Text = conexion.dr.Item("Email").ToString()
        MetroTextBox10.Text = conexion.dr.Item("Nombre_usuario").ToString()
        MetroTextBox9.Text = conexion.dr.Item("Cedula_usuario").ToString()
        conexion.conexion.Close()


        ' This finds the branch row whose ID_PC matches Form1.Label11. InsertarDatosbase writes
        ' such a row using this computer's name.
        Me.conexion.consultatext("SELECT * FROM SUCURSAL where ID_PC = '" & LiteralSql(Form1.Label11.Text) & "'")
        ComboBox13.Text = conexion.dr.Item("sucursal").ToString()
        MetroTextBox15.Text = conexion.dr.Item("SECUENCIAL").ToString()
        conexion.conexion.Close()

    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal. For example, a'b
    ''' becomes a''b, and Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function LiteralSql(valor As String) As String
        If valor Is Nothing Then Return String.Empty
        Return valor.Replace("'", "''")
    End Function

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click

        RegistraSerialForm.Show()

    End Sub

    Private Sub IconButton6_Click(sender As Object, e As EventArgs) Handles IconButton6.Click


        ' actualizacupo must run first, because the label and the SERIAL update below both read
        ' Registros.fechaactu after the call.
        Call Registros.actualizacupo()

        Label27.Text = "Cupo valido hasta: " & Registros.fechaactu
        ' Going by the argument text, the arguments are the table, the SET clause and the WHERE
        ' clause. The row is picked by Registros.clave_testde.
        conexion.Actualizar("SERIAL", "Fechacaducidad = '" & Registros.fechaactu & "'", "clave_test = '" & Registros.clave_testde & "'")
        conexion.conexion.Close()

    End Sub

    ''' <summary>
    ''' Validates the name and then works on the catalog server in a fixed order: duplicate check,
    ''' database name, CREATE DATABASE, next id, Empresa row. It then fills the new database. No
    ''' transaction covers these steps, so an exception after CrearBaseDatos leaves the new database
    ''' in place, along with its Empresa row if InsertarEmpresa has already run.
    ''' </summary>
    Private Sub btnagregaempresa_Click(sender As Object, e As EventArgs) Handles btnagregaempresa.Click

        ' Obtener el nombre de la empresa del textbox
        Dim nombreEmpresa As String = MetroTextBox6.Text

        ' An empty or whitespace-only name stops the method before any connection is opened.
        If String.IsNullOrWhiteSpace(nombreEmpresa) Then
            MessageBox.Show("Por favor, ingrese un nombre de empresa.")
            Exit Sub
        End If

        ' Conectarse al servidor de SQL Server usando la cadena de conexión leída
        Using conn As New SqlConnection(conexion_empres.sqlarchivo)
            ' This single connection serves every catalog-server step, up to and including
            ' InsertarEmpresa. The later methods build their own connection strings to the new
            ' database.
            conn.Open()

            ' Verificar si la empresa ya existe
            If EmpresaExiste(conn, nombreEmpresa) Then
                MessageBox.Show("Esta empresa ya fue creada.")
                ' Leaving the method here disposes conn and skips cargaempresadata, so the company
                ' list is not reloaded.
                Exit Sub
            End If


            ' Generar nombre único para la nueva base de datos
            Dim databaseName As String = GenerarNombreBaseDatos(conn)

            ' Crear la nueva base de datos
            CrearBaseDatos(conn, databaseName)

            ' Obtener el próximo ID disponible para empresa_id
            Dim nuevoId As Integer = ObtenerProximoId(conn)

            ' Determinar el valor para user_yes_no y user_especifica
            Dim userYesNoValue As String = ObtenerValorCampo(conn, "user_yes_no", CheckBox1.Checked, My.Computer.Name)
            ' This value is always read from the lowest-id Empresa row, whatever CheckBox1 says.
            ' It is appended as the connection-option text of every later connection string.
            Dim userEspecificaValue As String = ObtenerPrimerValorCampo(conn, "user_especifica")

            Dim servidorDestino As String = ""

            ' servidorDestino becomes the destination server in CopiarTablaProductos. It is
            ' this computer's name when the box is checked, otherwise the same value passed as the
            ' source server.
            If CheckBox1.Checked Then
                servidorDestino = My.Computer.Name

            ElseIf CheckBox1.Checked = False Then
                servidorDestino = userYesNoValue

            End If

            ' Insertar datos en la tabla Empresa
            InsertarEmpresa(conn, nuevoId, nombreEmpresa, databaseName, userYesNoValue, userEspecificaValue)


            ' CrearTablasbase gets the same server, database and option arguments as the insert
            ' methods and runs before all of them.
            CrearTablasbase(userYesNoValue, databaseName, userEspecificaValue)

            ' Insertar datos en la nueva base de datos

            InsertarDatosFacturacionElect(userYesNoValue, databaseName, userEspecificaValue)

            ' EmpresaNombre is taken from MetroTextBox6 again, the same text that was checked for
            ' duplicates above.
            InsertarDatosEmpresas(userYesNoValue, databaseName, userEspecificaValue)

            InsertarDatosbase(userYesNoValue, databaseName, userEspecificaValue)

            ' The success message is shown before the optional product copy. An error during the
            ' copy therefore follows a message that already reported success.
            MessageBox.Show("La empresa, fue creada exitosamente. El usuario y clave son ADMIN")

            ' The copy only runs when CheckBox2 is checked, and lblservercopi must then hold the
            ' name of the source database.
            If CheckBox2.Checked Then
                CopiarTablaProductos(lblservercopi.Text, databaseName, userYesNoValue, servidorDestino, userEspecificaValue)
            End If


        End Using

        ' This is reached only on the path that completed, after conn has been disposed by the
        ' Using block.
        cargaempresadata()
    End Sub


    ''' <summary>
    ''' Parameter order matters. The caller passes lblservercopi.Text as the source database,
    ''' userYesNoValue as the source server and servidorDestino as the destination server. Both
    ''' connection strings append the same userEspecifica fragment, so one set of connection options
    ''' must open both servers.
    ''' </summary>
    Private Sub CopiarTablaProductos(baseDatosOrigen As String, baseDatosDestino As String, serverNameprincipal As String, serverNamesecundario As String, userEspecifica As String)
        ' Server and Database are SqlClient synonyms for the Data Source and Initial Catalog
        ' keywords used by the insert methods.
        Dim cadenaconexionorigen As String = String.Format("Server={0};Database={1};{2}", serverNameprincipal, baseDatosOrigen, userEspecifica)

        Dim cadenaconexiondestino As String = String.Format("Server={0};Database={1};{2}", serverNamesecundario, baseDatosDestino, userEspecifica)


        ' Conectarse a la base de datos de origen para obtener los datos
        Using connOrigen As New SqlConnection(cadenaconexionorigen)
            connOrigen.Open()

            ' Obtener los datos de la tabla Productos en la base de datos de origen
            Dim querySelect As String = "SELECT * FROM Productos"
            Dim cmdSelect As New SqlCommand(querySelect, connOrigen)
            ' The reader stays open on connOrigen for the whole loop. The inserts need the
            ' separate connDestino, because a connection with an open reader cannot run other
            ' commands unless multiple active result sets are enabled.
            Dim reader As SqlDataReader = cmdSelect.ExecuteReader()

            ' Conectarse a la base de datos de destino para insertar los datos
            Using connDestino As New SqlConnection(cadenaconexiondestino)
                connDestino.Open()

                ' Insertar los datos en la tabla Productos de la base de datos de destino
                While reader.Read()
                    ' Each source row becomes one INSERT. Reader values, including DBNull, go
                    ' straight into the parameters. The copied ids, such as categoria_id and
                    ' bodega_id, keep their numbers, so they refer to whichever rows carry those
                    ' ids in the new database.
                    Dim queryInsert As String = "INSERT INTO Productos(ProductoCod, ProductoDescripcion, ProductoEstado, ProductoCosto, ProductoPrecio1, ProductoPrecio2, ProductoPrecio3, ProductoCantidad, ProductoIva, ProductoFabricacion, ProductoUbicacion, ProductoTipo, categoria_id, sub_categoria_id, bodega_id, unidad_compra_id, unidad_venta_id, codigo_fabricante, codigo_proveedor, imagen_id, detalles)
VALUES (@ProductoCod, @ProductoDescripcion, @ProductoEstado, @ProductoCosto, @ProductoPrecio1, @ProductoPrecio2, @ProductoPrecio3, @ProductoCantidad, @ProductoIva, @ProductoFabricacion, @ProductoUbicacion, @ProductoTipo, @categoria_id, @sub_categoria_id, @bodega_id, @unidad_compra_id, @unidad_venta_id, @codigo_fabricante, @codigo_proveedor, @imagen_id, @detalles)"

                    Dim cmdInsert As New SqlCommand(queryInsert, connDestino)
                    cmdInsert.Parameters.AddWithValue("@ProductoCod", reader("ProductoCod"))
                    cmdInsert.Parameters.AddWithValue("@ProductoDescripcion", reader("ProductoDescripcion"))
                    cmdInsert.Parameters.AddWithValue("@ProductoEstado", reader("ProductoEstado"))
                    cmdInsert.Parameters.AddWithValue("@ProductoCosto", reader("ProductoCosto"))

                    cmdInsert.Parameters.AddWithValue("@ProductoPrecio1", reader("ProductoPrecio1"))
                    cmdInsert.Parameters.AddWithValue("@ProductoPrecio2", reader("ProductoPrecio2"))
                    cmdInsert.Parameters.AddWithValue("@ProductoPrecio3", reader("ProductoPrecio3"))
                    cmdInsert.Parameters.AddWithValue("@ProductoCantidad", reader("ProductoCantidad"))
                    cmdInsert.Parameters.AddWithValue("@ProductoIva", reader("ProductoIva"))
                    cmdInsert.Parameters.AddWithValue("@ProductoFabricacion", reader("ProductoFabricacion"))
                    cmdInsert.Parameters.AddWithValue("@ProductoUbicacion", reader("ProductoUbicacion"))
                    cmdInsert.Parameters.AddWithValue("@ProductoTipo", reader("ProductoTipo"))
                    cmdInsert.Parameters.AddWithValue("@categoria_id", reader("categoria_id"))
                    cmdInsert.Parameters.AddWithValue("@sub_categoria_id", reader("sub_categoria_id"))
                    cmdInsert.Parameters.AddWithValue("@bodega_id", reader("bodega_id"))
                    cmdInsert.Parameters.AddWithValue("@unidad_compra_id", reader("unidad_compra_id"))
                    cmdInsert.Parameters.AddWithValue("@unidad_venta_id", reader("unidad_venta_id"))
                    cmdInsert.Parameters.AddWithValue("@codigo_fabricante", reader("codigo_fabricante"))
                    cmdInsert.Parameters.AddWithValue("@codigo_proveedor", reader("codigo_proveedor"))
                    cmdInsert.Parameters.AddWithValue("@imagen_id", reader("imagen_id"))
                    cmdInsert.Parameters.AddWithValue("@detalles", reader("detalles"))

                    cmdInsert.ExecuteNonQuery()
                End While
                connDestino.Close()
            End Using

            connOrigen.Close()
        End Using
    End Sub

    ' Función para verificar si la empresa ya existe en la tabla Empresa
    Private Function EmpresaExiste(conn As SqlConnection, nombreEmpresa As String) As Boolean
        ' The name must match exactly, and case sensitivity follows the server's collation. A
        ' count above zero is enough to reject the new company.
        Dim queryEmpresa As String = "SELECT COUNT(*) FROM Empresa WHERE Nombre_empresa = @Nombre_empresa"

        Using cmd As New SqlCommand(queryEmpresa, conn)
            cmd.Parameters.AddWithValue("@Nombre_empresa", nombreEmpresa)
            Dim count As Integer = Convert.ToInt32(cmd.ExecuteScalar())

            Return (count > 0)
        End Using
    End Function

    ' Función para generar un nombre único para la nueva base de datos
    Private Function GenerarNombreBaseDatos(conn As SqlConnection) As String
        ' All database names on the server are read once into a set. The numbering loop below
        ' checks against this snapshot without querying again.
        Dim queryDatabases As String = "SELECT name FROM sys.databases"

        Dim existingDatabases As New HashSet(Of String)
        Using cmd As New SqlCommand(queryDatabases, conn)
            Using reader As SqlDataReader = cmd.ExecuteReader()
                While reader.Read()
                    existingDatabases.Add(reader.GetString(0))
                End While
            End Using
        End Using

        Dim counter As Integer = 1
        Dim databaseName As String

        ' Bucle para encontrar un nombre único para la nueva base de datos
        Do
            ' Example: with Virtual_LORVITOR_1 and Virtual_LORVITOR_3 on the server, 1 is taken and
            ' 2 is free, so the result is Virtual_LORVITOR_2. Gaps are reused before higher
            ' numbers, and the check runs against the names read once above.
            databaseName = $"Virtual_LORVITOR_{counter}"
            ' The counter is advanced after the name is built, so when the loop exits,
            ' databaseName holds the first number that is not in the set.
            counter += 1
        Loop While existingDatabases.Contains(databaseName)

        Return databaseName
    End Function

    Private Sub CrearBaseDatos(conn As SqlConnection, databaseName As String)
        ' Crear la nueva base de datos en el servidor de SQL Server
        Dim createDatabaseQuery As String = $"CREATE DATABASE {databaseName}"

        Using cmd As New SqlCommand(createDatabaseQuery, conn)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ' Función para obtener el próximo ID disponible en la tabla Empresa
    Private Function ObtenerProximoId(conn As SqlConnection) As Integer
        ' ISNULL turns an empty table into 0 + 1, so the first company gets id 1. With a highest
        ' id of 4, the result is 5. This read and the insert are separate statements.
        Dim queryMaxId As String = "SELECT ISNULL(MAX(empresa_id), 0) + 1 FROM Empresa"

        Using cmd As New SqlCommand(queryMaxId, conn)
            Return Convert.ToInt32(cmd.ExecuteScalar())
        End Using
    End Function

    ' Función para obtener el valor correcto para los campos NOT NULL
    Private Function ObtenerValorCampo(conn As SqlConnection, campo As String, checkBoxMarcado As Boolean, texto As String) As String
        ' Si el checkbox está marcado, obtenemos el valor del campo desde el textbox
        If checkBoxMarcado Then
            ' When the box is checked, the caller's text is returned as it is and the database is
            ' not read. The caller passes this computer's name.
            Return texto
        Else
            ' Si el checkbox no está marcado, obtenemos el valor del campo desde la tabla Empresa
            Dim query As String = $"SELECT TOP 1 {campo} FROM Empresa ORDER BY empresa_id"

            ' campo is placed into the SQL as a column name, so callers pass fixed column names
            ' only.
            Using cmd As New SqlCommand(query, conn)
                Dim result As Object = cmd.ExecuteScalar()
                ' ExecuteScalar returns Nothing only when Empresa has no rows. A NULL column in
                ' the first row comes back as DBNull, whose ToString is an empty string, not
                ' "default_value".
                If result IsNot Nothing Then
                    Return result.ToString()
                Else
                    ' Si la tabla Empresa está vacía, retornamos un valor predeterminado
                    Return "default_value"
                End If
            End Using
        End If
    End Function

    ' Función para obtener el primer valor encontrado en un campo de la tabla Empresa
    Private Function ObtenerPrimerValorCampo(conn As SqlConnection, campo As String) As String
        ' Reads the same lowest-id row as the unchecked branch of ObtenerValorCampo, without the
        ' checkbox test.
        Dim query As String = $"SELECT TOP 1 {campo} FROM Empresa ORDER BY empresa_id"

        Using cmd As New SqlCommand(query, conn)
            Dim result As Object = cmd.ExecuteScalar()
            ' The same rule applies: Nothing means an empty table, while a NULL value gives an
            ' empty string.
            If result IsNot Nothing Then
                Return result.ToString()
            Else
                ' Si la tabla Empresa está vacía, retornamos un valor predeterminado
                Return "default_value"
            End If
        End Using
    End Function


    ' Función para insertar datos en la tabla Empresa
    Private Sub InsertarEmpresa(conn As SqlConnection, id As Integer, nombre As String, baseDatos As String, userYesNo As String, userEspecifica As String)
        ' empresa_id is set explicitly from ObtenerProximoId, and icono_asociado is always written
        ' as 0.
        Dim insertEmpresaQuery As String = "INSERT INTO Empresa (empresa_id, Nombre_empresa, base_de_datos, user_yes_no, user_especifica, icono_asociado) VALUES (@empresa_id, @Nombre_empresa, @base_de_datos, @user_yes_no, @user_especifica, 0)"


        Using cmd As New SqlCommand(insertEmpresaQuery, conn)
            cmd.Parameters.AddWithValue("@empresa_id", id)
            cmd.Parameters.AddWithValue("@Nombre_empresa", nombre)
            cmd.Parameters.AddWithValue("@base_de_datos", baseDatos)
            cmd.Parameters.AddWithValue("@user_yes_no", userYesNo)
            cmd.Parameters.AddWithValue("@user_especifica", userEspecifica)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Connection string example: server PC1, database X_2 and options "Integrated Security=True"
    ''' give "Data Source=PC1;Initial Catalog=X_2;Integrated Security=True". The option text must
    ''' therefore be valid connection-string pairs.
    ''' </summary>
    Private Sub InsertarDatosEmpresas(serverName As String, databaseName As String, userEspecifica As String)
        ' Cadena de conexión a la nueva base de datos
        Dim cadenaConexionNuevaBD As String = String.Format("Data Source={0};Initial Catalog={1};{2}", serverName, databaseName, userEspecifica)

        ' Conectarse a la nueva base de datos y realizar la inserción
        Using connNuevaBD As New SqlConnection(cadenaConexionNuevaBD)
            connNuevaBD.Open()


            Dim insertQuery2 As String = "
            INSERT INTO Empresas (EmpresaRuc, EmpresaPropietario, EmpresaEmail, EmpresaClasecontribuyente, EmpresaNumerocalificacion, EmpresaCalificacionartesanal, EmpresaActividadeconomica, EmpresaOlc, EmpresaEstado, EmpresaNombre, EmpresaDireccion)
            VALUES (@EmpresaRuc, @EmpresaPropietario, @EmpresaEmail, @EmpresaClasecontribuyente, @EmpresaNumerocalificacion, @EmpresaCalificacionartesanal, @EmpresaActividadeconomica, @EmpresaOlc, @EmpresaEstado, @EmpresaNombre, @EmpresaDireccion)"


            Using cmd As New SqlCommand(insertQuery2, connNuevaBD)
                cmd.Parameters.AddWithValue("@EmpresaRuc", MetroTextBox3.Text)
                cmd.Parameters.AddWithValue("@EmpresaPropietario", MetroTextBox4.Text)
                cmd.Parameters.AddWithValue("@EmpresaEmail", MetroTextBox5.Text)
                ' Fields with no input box on the form get fixed placeholder values. Only the RUC,
                ' owner, email, name and address come from the text boxes.
                cmd.Parameters.AddWithValue("@EmpresaClasecontribuyente", "0000")
                cmd.Parameters.AddWithValue("@EmpresaNumerocalificacion", "0")
                cmd.Parameters.AddWithValue("@EmpresaCalificacionartesanal", "0")
                cmd.Parameters.AddWithValue("@EmpresaActividadeconomica", "0")
                cmd.Parameters.AddWithValue("@EmpresaOlc", "NO")
                cmd.Parameters.AddWithValue("@EmpresaEstado", "ACT")
                cmd.Parameters.AddWithValue("@EmpresaNombre", MetroTextBox6.Text)
                cmd.Parameters.AddWithValue("@EmpresaDireccion", MetroTextBox7.Text)
                cmd.ExecuteNonQuery()
            End Using

        End Using
    End Sub

    Private Sub InsertarDatosFacturacionElect(serverName As String, databaseName As String, userEspecifica As String)
        ' Cadena de conexión a la nueva base de datos
        Dim cadenaConexionNuevaBD As String = String.Format("Data Source={0};Initial Catalog={1};{2}", serverName, databaseName, userEspecifica)

        ' Conectarse a la nueva base de datos y realizar la inserción
        Using connNuevaBD As New SqlConnection(cadenaConexionNuevaBD)
            connNuevaBD.Open()

            Dim insertQuery As String = "
            INSERT INTO Tbdatosfacturacionelectronicas (FkEmpresa, Dfecontribuyente, Dfeubicacionarchivop12, Dfecontrasena, Dfeimagen, Dfeubicacionruta, Dfepruebaproduccion)
            VALUES (@FkEmpresa, @Dfecontribuyente, @Dfeubicacionarchivop12, @Dfecontrasena, @Dfeimagen, @Dfeubicacionruta, @Dfepruebaproduccion)"

            Using cmd As New SqlCommand(insertQuery, connNuevaBD)
                ' The new database's billing data is tied to company key 1 and is in test mode
                ' "0". The certificate path and its password come from MetroTextBox1 and
                ' MetroTextBox2.
                cmd.Parameters.AddWithValue("@FkEmpresa", "1")
                cmd.Parameters.AddWithValue("@Dfecontribuyente", "0000")
                cmd.Parameters.AddWithValue("@Dfeubicacionarchivop12", MetroTextBox1.Text)
                cmd.Parameters.AddWithValue("@Dfecontrasena", MetroTextBox2.Text)

                ' VB treats Nothing as "", so an empty box becomes "no". The form's own text box
                ' is changed as well, not just the stored value.
                If MetroTextBox8.Text = Nothing Then
                    MetroTextBox8.Text = "no"
                End If

                cmd.Parameters.AddWithValue("@Dfeimagen", MetroTextBox8.Text)
                cmd.Parameters.AddWithValue("@Dfeubicacionruta", "0")
                cmd.Parameters.AddWithValue("@Dfepruebaproduccion", "0")


                cmd.ExecuteNonQuery()
            End Using

        End Using
    End Sub


    ''' <summary>
    ''' Sends all seed rows as one batch with a single parameter. The literal 1s link the user, the
    ''' Parametros row, the branch and the sequences to the first company and the first user.
    ''' </summary>
    Private Sub InsertarDatosbase(serverName As String, databaseName As String, userEspecifica As String)
        ' Cadena de conexión a la nueva base de datos
        Dim cadenaConexionNuevaBD As String = String.Format("Data Source={0};Initial Catalog={1};{2}", serverName, databaseName, userEspecifica)

        Using connNuevaBD As New SqlConnection(cadenaConexionNuevaBD)
            connNuevaBD.Open()


            ' The Password column receives ENCRYPTBYPASSPHRASE output, so it is stored as
            ' encrypted binary and not as plain text.
            Dim queryinsert As String = "
              INSERT INTO Clientes (ClienteCiruc, ClienteNombre, ClienteEmail, ClienteDireccion, ClienteTelefono, ClienteEstado, ClienteCodigo, ClientePais, Clienteprovincia, Clienteciudad, Clienteprecio, Clientetipo, idnegocio, idcategoria, tipo_negocio_id, categoria_cliente_id, UsuarioId, precio_factura)
VALUES ('9999999999', 'CONSUMIDOR FINAL', 'consumidor.final@correo.example', 'Direccion', '9999999999', 'act', 'consumidor', 'Pais', 'Provincia', 'Ciudad', 'Precio 1', 'Persona Natural', '1', '1', '1', '1', '1', 'Precio 1')

INSERT INTO comp_ven_producto (unidad_comp_vent_cod, detalle_comp_vent) VALUES ('UNI','Unidad')
INSERT INTO categoria_producto (codigo_categoria, Descripcion_categ) VALUES ('GEN','Generico')
INSERT INTO sub_categoria_producto (codigo_sub_categ, categoria_id, descripcion_sub_categ) VALUES ('GEN',1,'Generico')
INSERT INTO bodega (codigo_bodega, Nombre_bodega, direccion, telefono) VALUES ('BOD1','BODEGA 1','Calle principal','0999999999')

INSERT INTO Usuarios (UsuarioNombre, Email, Password, Nombre_usuario, UsuarioEstado, Cedula_usuario, id_parametros, EmpresaId, rol) 
VALUES ('ADMIN','TEST@GMAIL.COM',ENCRYPTBYPASSPHRASE('password', 'ADMIN'),'ADMIN','act','1200000000',1,1,'Administrador')

INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1')
INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('002-001-000000001','2','1')
INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('003-001-000000001','3','1')
INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('004-001-000000001','4','1')

INSERT INTO Secuencials2 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1')
INSERT INTO Secuencials3 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1')
INSERT INTO Secuencials4 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1')
INSERT INTO Secuencials5 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1')

INSERT INTO Parametros (UsuarioId, precio_factura, eniar_correo, envio_sri, impre_fac, visual_fac, impre_fac_load, visual_fac_load, producto_iva, mostrar_precio, mostrar_com_ven, empresa_parametro, acceso_parametro, producto_iva_crea) 
VALUES ('1','1','1','1','1','1','1','1','1','1','1','1','1','1')

INSERT INTO SUCURSAL (ID_EMPRESA, ID_PC, sucursal, SECUENCIAL) VALUES ('1',@ID_PC,'1','001')
INSERT INTO SERIAL (clave_gen) VALUES ('ok')

"

            Using cmd As New SqlCommand(queryinsert, connNuevaBD)
                ' The branch row is keyed by this computer's name. A Parametros row with every
                ' code at 1 later loads as Automatico, 58mm printing and so on, with all tabs kept
                ' visible. sucursalgenera is not set here, and if it reads as NULL the form shows
                ' Siempre.
                cmd.Parameters.AddWithValue("@ID_PC", My.Computer.Name)
                cmd.ExecuteNonQuery()
            End Using

        End Using

    End Sub

End Class
