' Sets up and reads a company's SQL Server database from the Herramientas form. CrearTablasbase
' sends one script that creates every business table, while a click on DataGridView1 hands the
' first cell of the current row to Consultarempresa. That method resolves the name through
' conexion_empres to a server, a database and credential text, then queries the company database
' twice: the Empresas lookup sets the shared EmpresaId field and the certificate-settings query
' reads it, so that order must stay. Results fill the MetroTextBox fields and the Picture logo;
' CheckBox2 separately collects backup details from a Respaldoempresa dialog.
Imports System.Data.SqlClient
Partial Public Class Herramientas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the whole schema in the given database in one round trip. The script has no
    ''' existence checks, so if any of these tables already exists SQL Server reports an error and
    ''' ExecuteNonQuery throws a SqlException, which this method does not catch. userEspecifica is
    ''' appended verbatim after the catalog, so it must hold complete connection-string pairs.
    ''' </summary>
    Private Sub CrearTablasbase(serverName As String, databaseName As String, userEspecifica As String)
        ' Example: serverName "PC1\SQLEXPRESS", databaseName "ventas" and userEspecifica
        ' "Integrated Security=True" give "Data Source=PC1\SQLEXPRESS;Initial
        ' Catalog=ventas;Integrated Security=True". Unlike Consultarempresa, no instance suffix is
        ' added, so callers pass the full instance name.
        Dim connectionString As String = $"Data Source={serverName};Initial Catalog={databaseName};{userEspecifica}"
        Using connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(connectionString)
            connection.Open()
            ' Every table gets an IDENTITY id, but no primary keys, foreign keys or unique
            ' constraints are declared, so links such as ClienteId, ComprobantevId, FkEmpresa and
            ' UsuarioId are plain int columns the database does not check. Several tables repeat
            ' one layout: proveedores copies Clientes down to its ClienteId name,
            ' ComprobanteVenta, ComprobanteNotaCredito and ComprobanteNotaDebito share their
            ' columns, ComprobanteNota lacks only ID_PC_LC, the five Secuencials tables are
            ' identical and the five Detalle tables match, so a column change usually has to be
            ' made in each copy.
            Dim createTableSql As String = "
CREATE TABLE Clientes (
ClienteId INT IDENTITY(1,1) not null,
ClienteCiruc nvarchar(max) null,
ClienteNombre nvarchar(max) null,
ClienteEmail nvarchar(max) null, 
ClienteDireccion nvarchar(max) null, 
ClienteTelefono nvarchar(max) null, 
ClienteEstado nvarchar(max) null, 
ClienteCodigo nvarchar(max) null, 
ClientePais nvarchar(max) null, 
Clienteprovincia nvarchar(max) null, 
Clienteciudad nvarchar(max) null, 
Clienteprecio nvarchar(max) null, 
Clientetipo nvarchar(max) null, 
idnegocio int null,
idcategoria int null,
tipo_negocio_id int null,
categoria_cliente_id int null,
UsuarioId int null,
precio_factura nvarchar(max) null
);
CREATE TABLE imagen_cliente (
image_cli_id INT IDENTITY(1,1) not null,
ClienteId int not null,
imagen_cliente image NULL
);
CREATE TABLE proveedores (
ClienteId INT IDENTITY(1,1) not null,
ClienteCiruc nvarchar(max) null, 
ClienteNombre nvarchar(max) null, 
ClienteEmail nvarchar(max) null,
ClienteDireccion nvarchar(max) null, 
ClienteTelefono nvarchar(max) null, 
ClienteEstado nvarchar(max) null, 
ClienteCodigo nvarchar(max) null, 
ClientePais nvarchar(max) null, 
Clienteprovincia nvarchar(max) null, 
Clienteciudad nvarchar(max) null, 
Clienteprecio nvarchar(max) null, 
Clientetipo nvarchar(max) null, 
idnegocio int null,
idcategoria int null,
tipo_negocio_id int null,
categoria_cliente_id int null,
UsuarioId int null,
precio_factura nvarchar(max) null
);
CREATE TABLE imagen_proveedores (
image_cli_id INT IDENTITY(1,1) not null,
ClienteId int not null,
imagen_cliente image NULL
);
CREATE TABLE ComprobanteCompras (
ComprobantecId INT IDENTITY(1,1) not null,
ClienteId INT not null,
UsuarioId INT not null,
ComprobantecNumerocompleto nvarchar(max) null,
ComprobantecFecha datetime2(7) null,
ComprobantecDetalle nvarchar(max) null,
ComprobantecEstado nvarchar(max) null,
ComprobantecSubtotal0 decimal (18,2) not null,
ComprobantecSubtotal12 decimal (18,2) not null,
ComprobantecIvatotal decimal (18,2) not null,
ComprobantecTotal decimal (18,2) not null,
ComprobantecDescuento decimal (18,2) not null,
ComprobantecSubtotal decimal (18,2) not null,
ComprobantecTipo nvarchar(max) null,
ComprobantecFormapago nvarchar(max) null,
ComprobantecNumeroserie nvarchar(max) null,
ComprobantecNumerolocal nvarchar(max) null,
ComprobantecNumero nvarchar(max) null,
estado_1 nvarchar(max) null
);
CREATE TABLE DetalleCompra (
DetallevId INT IDENTITY(1,1) not null,
ProductoId INT not null, 
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado nvarchar(max) null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE ComprobanteVenta (
ComprobantevId INT IDENTITY(1,1) not null,
ClienteId INT not null,
ComprobantevFecha datetime2(7) not null,
ComprobantevTipo nvarchar(max) null,
ComprobantevNumero nvarchar(max) null,
ComprobantevFormapago nvarchar(max) null,
ComprobantevRemision nvarchar(max) null,
ComprobantevEstado nvarchar(max) null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri nvarchar(max) null,
estado_1 nvarchar(max) null, 
estado_2 nvarchar(max) null, 
estado_3 nvarchar(max) null, 
estado_4 nvarchar(max) null, 
ID_PC_LC nvarchar(max) null 
);
CREATE TABLE ComprobanteNotaCredito (
ComprobantevId INT IDENTITY(1,1) not null,
ClienteId INT not null,
ComprobantevFecha datetime2(7) not null,
ComprobantevTipo nvarchar(max) null,
ComprobantevNumero nvarchar(max) null,
ComprobantevFormapago nvarchar(max) null,
ComprobantevRemision nvarchar(max) null,
ComprobantevEstado nvarchar(max) null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri nvarchar(max) null,
estado_1 nvarchar(max) null, 
estado_2 nvarchar(max) null, 
estado_3 nvarchar(max) null, 
estado_4 nvarchar(max) null,
ID_PC_LC nvarchar(max) null 
);
CREATE TABLE ComprobanteNotaDebito (
ComprobantevId INT IDENTITY(1,1) not null,
ClienteId INT not null,
ComprobantevFecha datetime2(7) not null,
ComprobantevTipo nvarchar(max) null,
ComprobantevNumero nvarchar(max) null,
ComprobantevFormapago nvarchar(max) null,
ComprobantevRemision nvarchar(max) null,
ComprobantevEstado nvarchar(max) null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri nvarchar(max) null,
estado_1 nvarchar(max) null,
estado_2 nvarchar(max) null,
estado_3 nvarchar(max) null, 
estado_4 nvarchar(max) null, 
ID_PC_LC nvarchar(max) null 
);
CREATE TABLE ComprobanteNota (
ComprobantevId INT IDENTITY(1,1) not null,
ClienteId INT not null,
ComprobantevFecha datetime2(7) not null,
ComprobantevTipo nvarchar(max) null,
ComprobantevNumero nvarchar(max) null,
ComprobantevFormapago nvarchar(max) null,
ComprobantevRemision nvarchar(max) null,
ComprobantevEstado nvarchar(max) null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri nvarchar(max) null,
estado_1 nvarchar(max) null, 
estado_2 nvarchar(max) null, 
estado_3 nvarchar(max) null, 
estado_4 nvarchar(max) null 
);
CREATE TABLE DetalleNota (
DetallevId INT IDENTITY(1,1) not null,
ProductoId INT not null, 
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado nvarchar(max) null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE DetalleVenta (
DetallevId INT IDENTITY(1,1) not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado nvarchar(max) null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);

CREATE TABLE DetalleDebito (
DetallevId INT IDENTITY(1,1) not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado nvarchar(max) null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE DetalleCredito (
DetallevId INT IDENTITY(1,1) not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado nvarchar(max) null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE Empresas (
EmpresaId INT IDENTITY(1,1) not null,
EmpresaRuc nvarchar(max) null,
EmpresaPropietario nvarchar(max) null,
EmpresaEmail nvarchar(max) null,
EmpresaClasecontribuyente nvarchar(max) null,
EmpresaNumerocalificacion nvarchar(max) null,
EmpresaCalificacionartesanal nvarchar(max) null,
EmpresaActividadeconomica nvarchar(max) null,
EmpresaOlc nvarchar(max) null,
EmpresaEstado nvarchar(max) null,
EmpresaNombre nvarchar(max) null,
EmpresaDireccion nvarchar(max) null
);
CREATE TABLE imagen_empresa (
image_emp_id INT IDENTITY(1,1) not null,
EmpresaId int not null,
imagen_empresa image NULL
);
CREATE TABLE Locals (
LocalId INT IDENTITY(1,1) not null,
EmpresaId INT not null,
LocalNombre nvarchar(max) null,
LocalTelefono nvarchar(max) null,
LocalDireccion nvarchar(max) null,
LocalActividad nvarchar(max) null,
LocalFechainicioactividad datetime2(7) not null,
LocalEstado nvarchar(max) null,
LocalNumero nvarchar(max) null
);
CREATE TABLE Productos (
ProductoId INT IDENTITY(1,1) not null,
ProductoCod nvarchar(max) null,
ProductoDescripcion nvarchar(max) null,
ProductoEstado nvarchar(max) null,
ProductoCosto decimal (18,2) not null,
ProductoPrecio1 decimal (18,2) not null,
ProductoPrecio2 decimal (18,2) not null,
ProductoPrecio3 decimal (18,2) not null,
ProductoCantidad decimal (18,2) not null,
ProductoIva nvarchar(max) null,
ProductoFabricacion decimal (18,2) not null, 
ProductoUbicacion nvarchar(max) null,
ProductoTipo INT not null,
categoria_id INT not null,
sub_categoria_id INT not null,
bodega_id INT not null,
unidad_compra_id INT not null,
unidad_venta_id INT not null, 
codigo_fabricante nvarchar(max) null,
codigo_proveedor nvarchar(max) null,
imagen_id INT not null,
detalles nvarchar(max) null
);
CREATE TABLE imagen_producto(
imagen_id INT IDENTITY(1,1),
codigo_producto nchar (70),
imagen image NULL
);
CREATE TABLE comp_ven_producto(
comp_ven_id INT IDENTITY(1,1),
unidad_comp_vent_cod nchar (20),
detalle_comp_vent nchar (30)
);
CREATE TABLE categoria_producto(
categoria_id INT IDENTITY(1,1),
codigo_categoria nchar (10),
Descripcion_categ nchar (40)
);
CREATE TABLE sub_categoria_producto(
sub_categoria_id INT IDENTITY(1,1),
codigo_sub_categ nchar (10),
categoria_id int,
descripcion_sub_categ nchar (40)
);
CREATE TABLE bodega(
bodega_id INT IDENTITY(1,1),
codigo_bodega nchar (10),
Nombre_bodega nchar (40),
direccion nchar (100),
telefono nchar (40)
);
CREATE TABLE Secuencials (
SecuencialId INT IDENTITY(1,1) not null,
SecuencialNumero nvarchar(max) null,
SecuencialTipo nvarchar(max) null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials2 (
SecuencialId INT IDENTITY(1,1) not null,
SecuencialNumero nvarchar(max) null,
SecuencialTipo nvarchar(max) null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials3 (
SecuencialId INT IDENTITY(1,1) not null,
SecuencialNumero nvarchar(max) null,
SecuencialTipo nvarchar(max) null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials4 (
SecuencialId INT IDENTITY(1,1) not null,
SecuencialNumero nvarchar(max) null,
SecuencialTipo nvarchar(max) null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials5 (
SecuencialId INT IDENTITY(1,1) not null,
SecuencialNumero nvarchar(max) null,
SecuencialTipo nvarchar(max) null,
FkEmpresa INT not null
);
CREATE TABLE Tbdatosfacturacionelectronicas (
Id INT IDENTITY(1,1) not null,
FkEmpresa INT not null,
Dfecontribuyente nvarchar(max) null,
Dfeubicacionarchivop12 nvarchar(max) null,
Dfecontrasena nvarchar(max) null,
Dfeimagen nvarchar(max) null,
Dfeubicacionruta nvarchar(max) null,
Dfepruebaproduccion bit null
);
CREATE TABLE Tbdocumentosfacturacionelectronicas (
Id INT IDENTITY(1,1) not null,
FkComprobanteVenta INT not null,
Empidfk nvarchar(max) null,
FelectEstado nvarchar(max) null,
FelFelectNumeroautorizacion nvarchar(max) null,
FelectFechaautorizacion nvarchar(max) null,
FelectIdentificador INT not null,
FelectMensaje nvarchar(max) null,
FelectInformacionadicional nvarchar(max) null,
FelectTipo nvarchar(max) null,
FelectComprobantexml nvarchar(max) null
);
CREATE TABLE TbrutasXmls (
Id INT IDENTITY(1,1) not null,
FkComprobanteVenta INT not null,
RutaGenerado nvarchar(max) null,
RutaFirmado nvarchar(max) null,
RutaAutorizado nvarchar(max) null,
RutaPdf nvarchar(max) null
);
CREATE TABLE Usuarios (
UsuarioId INT IDENTITY(1,1) not null,
UsuarioNombre nvarchar(max) null,
Email nvarchar(max) null,
Password nvarchar(max) null,
Nombre_usuario nvarchar(max) null,
UsuarioEstado nvarchar(max) null,
Cedula_usuario nvarchar(max) null,
id_parametros int null,
EmpresaId int null,
rol nvarchar(max) null
);
CREATE TABLE CODIGOS(
id_codigos INT IDENTITY(1,1) not null,
clave_gen nvarchar(max) null,
UsuarioId int null
);
CREATE TABLE Parametros(
id_parametros int identity(1,1) not null,
UsuarioId INT not null,
precio_factura nvarchar(max) null, 
eniar_correo nvarchar(max) null, 
envio_sri nvarchar(max) null, 
impre_fac nvarchar(max) null,
visual_fac nvarchar(max) null, 
impresion_ok nvarchar(max) null,
impre_fac_load  nvarchar(max) null,
visual_fac_load  nvarchar(max) null,
producto_iva nvarchar(max) null, 
mostrar_precio nvarchar(max) null,
mostrar_com_ven nvarchar(max) null, 
empresa_parametro nvarchar(max) null, 
acceso_parametro nvarchar(max) null, 
producto_iva_crea nvarchar(max) null,
sucursalgenera nvarchar(max) null
);
CREATE TABLE SERIAL(
id_serial INT IDENTITY(1,1) not null,
clave_gen nvarchar(max) null,
clave_test nvarchar(max) null,
Fechaingreso datetime2(7) null,
Fechacaducidad datetime2(7) null
);
CREATE TABLE SUCURSAL(
ID_SUCURSAL INT IDENTITY(1,1) not null,
ID_EMPRESA nvarchar(max) null,
ID_PC nvarchar(max) null,
sucursal nvarchar(max) null,
SECUENCIAL nvarchar(max) null
);          
"
            ' The whole script runs as a single batch in one command; the nested Using blocks
            ' dispose the command and close the connection even when the batch fails.
            Using command As SqlClient.SqlCommand = New SqlClient.SqlCommand(createTableSql, connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The company name always comes from column 0 of the current row, whatever cell was clicked;
    ''' if that cell holds no value, ToString on Nothing throws before any query runs.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Consultarempresa(DataGridView1.CurrentRow.Cells(0).Value.ToString)
    End Sub

    Private Sub Consultarempresa(nombreEmpresa As String)
        ' The name is pasted into the catalog query with each single quote doubled, so Ab'c
        ' becomes 'Ab''c' and stays one string literal. This lookup reads the Empresa table, while
        ' the company database uses Empresas.
        conexion_empres.consultatext($"SELECT * FROM Empresa where Nombre_empresa = '{nombreEmpresa.Replace("'", "''")}'")
        ' The server name comes from the user_yes_no column; all three values are copied into
        ' locals before the catalog connection is closed below.
        Dim servidor As String = conexion_empres.dr.Item("user_yes_no").ToString
        Dim baseDatos As String = conexion_empres.dr.Item("base_de_datos").ToString
        Dim userEspecifica As String = conexion_empres.dr.Item("user_especifica").ToString
        ' Example: servidor "PC1", baseDatos "ventas" and userEspecifica "Integrated
        ' Security=True" give "Data Source=PC1\SQLEXPRESS;Initial Catalog=ventas;Integrated
        ' Security=True"; the SQLEXPRESS named instance is always appended to whatever server the
        ' catalog stores.
        Dim connectionString As String = $"Data Source={servidor}\SQLEXPRESS;Initial Catalog={baseDatos};{userEspecifica}"
        conexion_empres.conexion.Close()
        Using connection As New SqlClient.SqlConnection(connectionString)
            ' Unlike the catalog query, this one is parameterised, so the name needs no quote
            ' escaping.
            Dim query As String = "SELECT * FROM Empresas WHERE EmpresaNombre = @EmpresaNombre"
            Using command As SqlClient.SqlCommand = New SqlCommand(query, connection)
                command.Parameters.AddWithValue("@EmpresaNombre", nombreEmpresa)
                Try
                    connection.Open()
                    Using reader As SqlClient.SqlDataReader = command.ExecuteReader()
                        ' Only the first row returned is used; Empresas has no unique constraint
                        ' on EmpresaNombre, so with duplicate names the row chosen depends on the
                        ' order the server returns.
                        If reader.Read() Then
                            ' If no row is found, EmpresaId is 0, so no company's certificate
                            ' settings are read.
                            EmpresaId = reader("EmpresaId").ToString()
                            MetroTextBox3.Text = reader("EmpresaRuc").ToString()
                            MetroTextBox4.Text = reader("EmpresaPropietario").ToString()
                            MetroTextBox5.Text = reader("EmpresaEmail").ToString()
                            MetroTextBox6.Text = reader("EmpresaNombre").ToString()
                            MetroTextBox7.Text = reader("EmpresaDireccion").ToString()
                        Else
                            EmpresaId = "0"
                            MessageBox.Show("No se encontró ninguna empresa con el nombre especificado.")
                        End If
                    End Using
                    ' Closing here is required because the second query reopens this same
                    ' connection object, and Open on a connection that is already open throws an
                    ' InvalidOperationException.
                    connection.Close()
                Catch ex As Exception
                    ' A failure only shows a message and the method continues; EmpresaId then
                    ' keeps whatever value it held before this call, and the settings query below
                    ' uses that value.
                    MessageBox.Show("Error al consultar la base de datos: " + ex.Message)
                End Try
            End Using
            ' The placeholder branch is chosen by the whole table, not by this company: it runs
            ' only when no row has FkEmpresa above 0. Examples: an empty table returns one row of
            ' "no" values; a table holding only FkEmpresa 2, with EmpresaId 5, takes the ELSE
            ' branch and returns no rows, which the VB Else handles; EmpresaId "0" from a failed
            ' lookup likewise returns no rows once any company has settings. Rows with FkEmpresa 0
            ' or less count as absent.
            Dim query_2 As String = "IF NOT EXISTS (SELECT * FROM Tbdatosfacturacionelectronicas WHERE FkEmpresa > 0)
        BEGIN
        SELECT Dfeubicacionarchivop12 = 'no', Dfeimagen = 'no', Dfecontrasena = 'no' 
        END
        ELSE 
        BEGIN
        SELECT * FROM Tbdatosfacturacionelectronicas where FkEmpresa = @EmpresaId
        END"
            Using command As SqlClient.SqlCommand = New SqlCommand(query_2, connection)
                command.Parameters.AddWithValue("@EmpresaId", EmpresaId)
                Try
                    connection.Open()
                    Using reader As SqlClient.SqlDataReader = command.ExecuteReader()
                        ' If several settings rows share this FkEmpresa, only the first returned
                        ' fills the text boxes; MetroTextBox8 then drives the logo loaded below.
                        If reader.Read() Then
                            MetroTextBox1.Text = reader("Dfeubicacionarchivop12").ToString()
                            MetroTextBox8.Text = reader("Dfeimagen").ToString()
                            MetroTextBox2.Text = reader("Dfecontrasena").ToString()
                        Else
                            ' This is reached when other companies have settings but this one has
                            ' none: the fields get the "no" placeholders.
                            MetroTextBox1.Text = "no"
                            MetroTextBox8.Text = "no"
                            MetroTextBox2.Text = "no"
                            MessageBox.Show("No se encontró ninguna empresa con el nombre especificado.")
                        End If
                    End Using
                    connection.Close()
                Catch ex As Exception
                    MessageBox.Show("Error al consultar la base de datos: " + ex.Message)
                End Try
            End Using
        End Using
        ' "no" is the placeholder from query_2 and clears the logo. Any other text is taken as an
        ' image file path.
        If Picture.Image IsNot Nothing Then Picture.Image.Dispose()
        If MetroTextBox8.Text = "no" Then
            Picture.Image = Nothing
        ElseIf System.IO.File.Exists(MetroTextBox8.Text) Then
            ' Image.FromFile keeps the file open until the Image is disposed, which is why the old
            ' logo is disposed first. A file that exists but is not a valid image makes FromFile
            ' throw, and nothing in this method catches it.
            Picture.Image = Image.FromFile(MetroTextBox8.Text)
        Else
            Picture.Image = Nothing
            ' Reached for any text other than "no" that is not an existing file, including empty
            ' text when Dfeimagen is NULL, since ToString on DBNull gives an empty string.
            MessageBox.Show("La ruta de la imagen no existe: " & MetroTextBox8.Text)
        End If
    End Sub
    ''' <summary>
    ''' Checking opens Respaldoempresa modally, copies three of its labels into this form and shows
    ''' the backup labels; unchecking only hides Label51, Label52 and LBLrespaldo and leaves their
    ''' text. lblservercopi is filled here, but its visibility is not touched. Setting Checked from
    ''' code also raises this event and opens the dialog.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Dim respaldo As New Respaldoempresa
            ' ShowDialog blocks until the dialog closes, so the labels read next hold the values
            ' it ended with.
            respaldo.ShowDialog(Me)
            LBLrespaldo.Text = respaldo.Label2.Text
            Label52.Text = respaldo.Label3.Text
            lblservercopi.Text = respaldo.Label4.Text
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here,
            ' after its label texts have been copied.
            respaldo.Dispose()
            LBLrespaldo.Visible = True
            Label51.Visible = True
            Label52.Visible = True
        ElseIf CheckBox2.Checked = False Then
            Label51.Visible = False
            Label52.Visible = False
            LBLrespaldo.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sets LBLrespaldo's text without changing its visibility, which stays under CheckBox2's
    ''' control; being public, it lets code outside this form update the label.
    ''' </summary>
    Public Sub UpdateLabel1(text As String)
        LBLrespaldo.Text = text
    End Sub
End Class
