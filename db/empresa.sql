-- The starter company's database as PridaVik's company creation (Herramientas) makes it: its tables,
-- in MariaDB's dialect, and the starter rows. db/setup loads it with @pc set to this computer's name.
CREATE TABLE Clientes (
ClienteId INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteCiruc LONGTEXT null,
ClienteNombre LONGTEXT null,
ClienteEmail LONGTEXT null,
ClienteDireccion LONGTEXT null,
ClienteTelefono LONGTEXT null,
ClienteEstado LONGTEXT null,
ClienteCodigo LONGTEXT null,
ClientePais LONGTEXT null,
Clienteprovincia LONGTEXT null,
Clienteciudad LONGTEXT null,
Clienteprecio LONGTEXT null,
Clientetipo LONGTEXT null,
idnegocio int null,
idcategoria int null,
tipo_negocio_id int null,
categoria_cliente_id int null,
UsuarioId int null,
precio_factura LONGTEXT null
);
CREATE TABLE imagen_cliente (
image_cli_id INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteId int not null,
imagen_cliente LONGBLOB NULL
);
CREATE TABLE proveedores (
ClienteId INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteCiruc LONGTEXT null,
ClienteNombre LONGTEXT null,
ClienteEmail LONGTEXT null,
ClienteDireccion LONGTEXT null,
ClienteTelefono LONGTEXT null,
ClienteEstado LONGTEXT null,
ClienteCodigo LONGTEXT null,
ClientePais LONGTEXT null,
Clienteprovincia LONGTEXT null,
Clienteciudad LONGTEXT null,
Clienteprecio LONGTEXT null,
Clientetipo LONGTEXT null,
idnegocio int null,
idcategoria int null,
tipo_negocio_id int null,
categoria_cliente_id int null,
UsuarioId int null,
precio_factura LONGTEXT null
);
CREATE TABLE imagen_proveedores (
image_cli_id INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteId int not null,
imagen_cliente LONGBLOB NULL
);
CREATE TABLE ComprobanteCompras (
ComprobantecId INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteId INT not null,
UsuarioId INT not null,
ComprobantecNumerocompleto LONGTEXT null,
ComprobantecFecha DATETIME(6) null,
ComprobantecDetalle LONGTEXT null,
ComprobantecEstado LONGTEXT null,
ComprobantecSubtotal0 decimal (18,2) not null,
ComprobantecSubtotal12 decimal (18,2) not null,
ComprobantecIvatotal decimal (18,2) not null,
ComprobantecTotal decimal (18,2) not null,
ComprobantecDescuento decimal (18,2) not null,
ComprobantecSubtotal decimal (18,2) not null,
ComprobantecTipo LONGTEXT null,
ComprobantecFormapago LONGTEXT null,
ComprobantecNumeroserie LONGTEXT null,
ComprobantecNumerolocal LONGTEXT null,
ComprobantecNumero LONGTEXT null,
estado_1 LONGTEXT null
);
CREATE TABLE DetalleCompra (
DetallevId INT AUTO_INCREMENT PRIMARY KEY not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado LONGTEXT null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE ComprobanteVenta (
ComprobantevId INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteId INT not null,
ComprobantevFecha DATETIME(6) not null,
ComprobantevTipo LONGTEXT null,
ComprobantevNumero LONGTEXT null,
ComprobantevFormapago LONGTEXT null,
ComprobantevRemision LONGTEXT null,
ComprobantevEstado LONGTEXT null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri LONGTEXT null,
estado_1 LONGTEXT null,
estado_2 LONGTEXT null,
estado_3 LONGTEXT null,
estado_4 LONGTEXT null,
ID_PC_LC LONGTEXT null
);
CREATE TABLE ComprobanteNotaCredito (
ComprobantevId INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteId INT not null,
ComprobantevFecha DATETIME(6) not null,
ComprobantevTipo LONGTEXT null,
ComprobantevNumero LONGTEXT null,
ComprobantevFormapago LONGTEXT null,
ComprobantevRemision LONGTEXT null,
ComprobantevEstado LONGTEXT null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri LONGTEXT null,
estado_1 LONGTEXT null,
estado_2 LONGTEXT null,
estado_3 LONGTEXT null,
estado_4 LONGTEXT null,
ID_PC_LC LONGTEXT null
);
CREATE TABLE ComprobanteNotaDebito (
ComprobantevId INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteId INT not null,
ComprobantevFecha DATETIME(6) not null,
ComprobantevTipo LONGTEXT null,
ComprobantevNumero LONGTEXT null,
ComprobantevFormapago LONGTEXT null,
ComprobantevRemision LONGTEXT null,
ComprobantevEstado LONGTEXT null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri LONGTEXT null,
estado_1 LONGTEXT null,
estado_2 LONGTEXT null,
estado_3 LONGTEXT null,
estado_4 LONGTEXT null,
ID_PC_LC LONGTEXT null
);
CREATE TABLE ComprobanteNota (
ComprobantevId INT AUTO_INCREMENT PRIMARY KEY not null,
ClienteId INT not null,
ComprobantevFecha DATETIME(6) not null,
ComprobantevTipo LONGTEXT null,
ComprobantevNumero LONGTEXT null,
ComprobantevFormapago LONGTEXT null,
ComprobantevRemision LONGTEXT null,
ComprobantevEstado LONGTEXT null,
ComprobantevSubtotal0 decimal (18,2) not null,
ComprobantevSubtotal12 decimal (18,2) not null,
ComprobantevDescuento decimal (18,2) not null,
ComprobantevSubtotal decimal (18,2) not null,
ComprobantevIvatotal decimal (18,2) not null,
UsuarioId INT not null,
ComprobantevTotal decimal (18,2) not null,
Docsri LONGTEXT null,
estado_1 LONGTEXT null,
estado_2 LONGTEXT null,
estado_3 LONGTEXT null,
estado_4 LONGTEXT null
);
CREATE TABLE DetalleNota (
DetallevId INT AUTO_INCREMENT PRIMARY KEY not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado LONGTEXT null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE DetalleVenta (
DetallevId INT AUTO_INCREMENT PRIMARY KEY not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado LONGTEXT null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);

CREATE TABLE DetalleDebito (
DetallevId INT AUTO_INCREMENT PRIMARY KEY not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado LONGTEXT null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE DetalleCredito (
DetallevId INT AUTO_INCREMENT PRIMARY KEY not null,
ProductoId INT not null,
ComprobantevId INT not null,
DetallevCantidad decimal (18,2) not null,
DetallevValor decimal (18,2) not null,
DetallevEstado LONGTEXT null,
DetallevDescuento decimal (18,2) not null,
DetallevTotal decimal (18,2) not null,
DetallevDescuentoporc decimal (18,2) not null
);
CREATE TABLE Empresas (
EmpresaId INT AUTO_INCREMENT PRIMARY KEY not null,
EmpresaRuc LONGTEXT null,
EmpresaPropietario LONGTEXT null,
EmpresaEmail LONGTEXT null,
EmpresaClasecontribuyente LONGTEXT null,
EmpresaNumerocalificacion LONGTEXT null,
EmpresaCalificacionartesanal LONGTEXT null,
EmpresaActividadeconomica LONGTEXT null,
EmpresaOlc LONGTEXT null,
EmpresaEstado LONGTEXT null,
EmpresaNombre LONGTEXT null,
EmpresaDireccion LONGTEXT null
);
CREATE TABLE imagen_empresa (
image_emp_id INT AUTO_INCREMENT PRIMARY KEY not null,
EmpresaId int not null,
imagen_empresa LONGBLOB NULL
);
CREATE TABLE Locals (
LocalId INT AUTO_INCREMENT PRIMARY KEY not null,
EmpresaId INT not null,
LocalNombre LONGTEXT null,
LocalTelefono LONGTEXT null,
LocalDireccion LONGTEXT null,
LocalActividad LONGTEXT null,
LocalFechainicioactividad DATETIME(6) not null,
LocalEstado LONGTEXT null,
LocalNumero LONGTEXT null
);
CREATE TABLE Productos (
ProductoId INT AUTO_INCREMENT PRIMARY KEY not null,
ProductoCod LONGTEXT null,
ProductoDescripcion LONGTEXT null,
ProductoEstado LONGTEXT null,
ProductoCosto decimal (18,2) not null,
ProductoPrecio1 decimal (18,2) not null,
ProductoPrecio2 decimal (18,2) not null,
ProductoPrecio3 decimal (18,2) not null,
ProductoCantidad decimal (18,2) not null,
ProductoIva LONGTEXT null,
ProductoFabricacion decimal (18,2) not null,
ProductoUbicacion LONGTEXT null,
ProductoTipo INT not null,
categoria_id INT not null,
sub_categoria_id INT not null,
bodega_id INT not null,
unidad_compra_id INT not null,
unidad_venta_id INT not null,
codigo_fabricante LONGTEXT null,
codigo_proveedor LONGTEXT null,
imagen_id INT not null,
detalles LONGTEXT null
);
CREATE TABLE imagen_producto(
imagen_id INT AUTO_INCREMENT PRIMARY KEY,
codigo_producto CHAR(70),
imagen LONGBLOB NULL
);
CREATE TABLE comp_ven_producto(
comp_ven_id INT AUTO_INCREMENT PRIMARY KEY,
unidad_comp_vent_cod CHAR(20),
detalle_comp_vent CHAR(30)
);
CREATE TABLE categoria_producto(
categoria_id INT AUTO_INCREMENT PRIMARY KEY,
codigo_categoria CHAR(10),
Descripcion_categ CHAR(40)
);
CREATE TABLE sub_categoria_producto(
sub_categoria_id INT AUTO_INCREMENT PRIMARY KEY,
codigo_sub_categ CHAR(10),
categoria_id int,
descripcion_sub_categ CHAR(40)
);
CREATE TABLE bodega(
bodega_id INT AUTO_INCREMENT PRIMARY KEY,
codigo_bodega CHAR(10),
Nombre_bodega CHAR(40),
direccion CHAR(100),
telefono CHAR(40)
);
CREATE TABLE Secuencials (
SecuencialId INT AUTO_INCREMENT PRIMARY KEY not null,
SecuencialNumero LONGTEXT null,
SecuencialTipo LONGTEXT null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials2 (
SecuencialId INT AUTO_INCREMENT PRIMARY KEY not null,
SecuencialNumero LONGTEXT null,
SecuencialTipo LONGTEXT null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials3 (
SecuencialId INT AUTO_INCREMENT PRIMARY KEY not null,
SecuencialNumero LONGTEXT null,
SecuencialTipo LONGTEXT null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials4 (
SecuencialId INT AUTO_INCREMENT PRIMARY KEY not null,
SecuencialNumero LONGTEXT null,
SecuencialTipo LONGTEXT null,
FkEmpresa INT not null
);
CREATE TABLE Secuencials5 (
SecuencialId INT AUTO_INCREMENT PRIMARY KEY not null,
SecuencialNumero LONGTEXT null,
SecuencialTipo LONGTEXT null,
FkEmpresa INT not null
);
CREATE TABLE Tbdatosfacturacionelectronicas (
Id INT AUTO_INCREMENT PRIMARY KEY not null,
FkEmpresa INT not null,
Dfecontribuyente LONGTEXT null,
Dfeubicacionarchivop12 LONGTEXT null,
Dfecontrasena LONGTEXT null,
Dfeimagen LONGTEXT null,
Dfeubicacionruta LONGTEXT null,
Dfepruebaproduccion TINYINT(1) null
);
CREATE TABLE Tbdocumentosfacturacionelectronicas (
Id INT AUTO_INCREMENT PRIMARY KEY not null,
FkComprobanteVenta INT not null,
Empidfk LONGTEXT null,
FelectEstado LONGTEXT null,
FelFelectNumeroautorizacion LONGTEXT null,
FelectFechaautorizacion LONGTEXT null,
FelectIdentificador INT not null,
FelectMensaje LONGTEXT null,
FelectInformacionadicional LONGTEXT null,
FelectTipo LONGTEXT null,
FelectComprobantexml LONGTEXT null
);
CREATE TABLE TbrutasXmls (
Id INT AUTO_INCREMENT PRIMARY KEY not null,
FkComprobanteVenta INT not null,
RutaGenerado LONGTEXT null,
RutaFirmado LONGTEXT null,
RutaAutorizado LONGTEXT null,
RutaPdf LONGTEXT null
);
CREATE TABLE Usuarios (
UsuarioId INT AUTO_INCREMENT PRIMARY KEY not null,
UsuarioNombre LONGTEXT null,
Email LONGTEXT null,
Password LONGTEXT null,
Nombre_usuario LONGTEXT null,
UsuarioEstado LONGTEXT null,
Cedula_usuario LONGTEXT null,
id_parametros int null,
EmpresaId int null,
rol LONGTEXT null
);
CREATE TABLE CODIGOS(
id_codigos INT AUTO_INCREMENT PRIMARY KEY not null,
clave_gen LONGTEXT null,
UsuarioId int null
);
CREATE TABLE Parametros(
id_parametros int AUTO_INCREMENT PRIMARY KEY not null,
UsuarioId INT not null,
precio_factura LONGTEXT null,
eniar_correo LONGTEXT null,
envio_sri LONGTEXT null,
impre_fac LONGTEXT null,
visual_fac LONGTEXT null,
impresion_ok LONGTEXT null,
impre_fac_load  LONGTEXT null,
visual_fac_load  LONGTEXT null,
producto_iva LONGTEXT null,
mostrar_precio LONGTEXT null,
mostrar_com_ven LONGTEXT null,
empresa_parametro LONGTEXT null,
acceso_parametro LONGTEXT null,
producto_iva_crea LONGTEXT null,
sucursalgenera LONGTEXT null
);
CREATE TABLE SERIAL(
id_serial INT AUTO_INCREMENT PRIMARY KEY not null,
clave_gen LONGTEXT null,
clave_test LONGTEXT null,
Fechaingreso DATETIME(6) null,
Fechacaducidad DATETIME(6) null
);
CREATE TABLE SUCURSAL(
ID_SUCURSAL INT AUTO_INCREMENT PRIMARY KEY not null,
ID_EMPRESA LONGTEXT null,
ID_PC LONGTEXT null,
sucursal LONGTEXT null,
SECUENCIAL LONGTEXT null
);

INSERT INTO Tbdatosfacturacionelectronicas (FkEmpresa, Dfecontribuyente, Dfeubicacionarchivop12, Dfecontrasena, Dfeimagen, Dfeubicacionruta, Dfepruebaproduccion)
VALUES (1, '0000', '', '', 'no', '0', 0);

INSERT INTO Empresas (EmpresaRuc, EmpresaPropietario, EmpresaEmail, EmpresaClasecontribuyente, EmpresaNumerocalificacion, EmpresaCalificacionartesanal, EmpresaActividadeconomica, EmpresaOlc, EmpresaEstado, EmpresaNombre, EmpresaDireccion)
VALUES ('1790011674001', 'PROPIETARIO DEMO', 'empresa.demo@correo.example', '0000', '0', '0', '0', 'NO', 'ACT', 'EMPRESA DEMO', 'Quito');

INSERT INTO Clientes (ClienteCiruc, ClienteNombre, ClienteEmail, ClienteDireccion, ClienteTelefono, ClienteEstado, ClienteCodigo, ClientePais, Clienteprovincia, Clienteciudad, Clienteprecio, Clientetipo, idnegocio, idcategoria, tipo_negocio_id, categoria_cliente_id, UsuarioId, precio_factura)
VALUES ('9999999999', 'CONSUMIDOR FINAL', 'consumidor.final@correo.example', 'Direccion', '9999999999', 'act', 'consumidor', 'Pais', 'Provincia', 'Ciudad', 'Precio 1', 'Persona Natural', '1', '1', '1', '1', '1', 'Precio 1');
INSERT INTO comp_ven_producto (unidad_comp_vent_cod, detalle_comp_vent) VALUES ('UNI','Unidad');
INSERT INTO categoria_producto (codigo_categoria, Descripcion_categ) VALUES ('GEN','Generico');
INSERT INTO sub_categoria_producto (codigo_sub_categ, categoria_id, descripcion_sub_categ) VALUES ('GEN',1,'Generico');
INSERT INTO bodega (codigo_bodega, Nombre_bodega, direccion, telefono) VALUES ('BOD1','BODEGA 1','Calle principal','0999999999');
INSERT INTO Usuarios (UsuarioNombre, Email, Password, Nombre_usuario, UsuarioEstado, Cedula_usuario, id_parametros, EmpresaId, rol)
VALUES ('ADMIN','TEST@GMAIL.COM',HEX(AES_ENCRYPT('ADMIN', 'password')),'ADMIN','act','1200000000',1,1,'Administrador');
INSERT INTO bodega (codigo_bodega, Nombre_bodega, direccion, telefono) VALUES ('BOD1','BODEGA 1','Calle principal','0999999999');
INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1');
INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('002-001-000000001','2','1');
INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('003-001-000000001','3','1');
INSERT INTO Secuencials (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('004-001-000000001','4','1');
INSERT INTO Secuencials2 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1');
INSERT INTO Secuencials3 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1');
INSERT INTO Secuencials4 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1');
INSERT INTO Secuencials5 (SecuencialNumero, SecuencialTipo, FkEmpresa) VALUES ('001-001-000000001','1','1');
INSERT INTO Parametros (UsuarioId, precio_factura, eniar_correo, envio_sri, impre_fac, visual_fac, impre_fac_load, visual_fac_load, producto_iva, mostrar_precio, mostrar_com_ven, empresa_parametro, acceso_parametro, producto_iva_crea)
VALUES ('1','1','1','1','1','1','1','1','1','1','1','1','1','1');
INSERT INTO SUCURSAL (ID_EMPRESA, ID_PC, sucursal, SECUENCIAL) VALUES ('1', @pc, '1', '001');
INSERT INTO SERIAL (clave_gen) VALUES ('ok');
