''' <summary>The SQL Server stand-in, through the program's own Conexion, Conexion_empresa and Compruebaserie.</summary>
Public Class SqlServerTests

    <Fact>
    Public Sub InsertarYConsultarLaFila()
        Dim cx As New PridaVik.Conexion
        Dim codigo = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.True(cx.insertar("insert into bodega(codigo_bodega, Nombre_bodega, direccion, telefono) values ('" & codigo & "', 'Bodega de prueba', 'C:\bodegas\norte', '022')"))
        Assert.True(cx.consultatext("SELECT TOP 1 * FROM Bodega where codigo_bodega = '" & codigo & "'"))
        Assert.Equal("Bodega de prueba", cx.dr.Item("Nombre_bodega").ToString().Trim())
        Assert.Equal("C:\bodegas\norte", cx.dr.Item("direccion").ToString().Trim())
        cx.conexion.Close()
    End Sub

    <Fact>
    Public Sub ConsultacomboListaLasEmpresas()
        Dim empresas As New PridaVik.Conexion_empresa
        Dim combo As New ComboBox
        empresas.consultacombo("SELECT Nombre_empresa FROM Empresa", combo, "Nombre_empresa")
        Dim nombres = CType(combo.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("Nombre_empresa").ToString())
        Assert.Contains("EMPRESA DEMO", nombres)
    End Sub

    <Fact>
    Public Sub CorrelativoSigueAlUltimoNumero()
        Dim cx As New PridaVik.Conexion
        Dim tabla = "Secuencials_prueba_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        cx.insertar("CREATE TABLE " & tabla & " (SecuencialId INT IDENTITY(1,1) not null, SecuencialNumero nvarchar(max) null, SecuencialTipo nvarchar(max) null, FkEmpresa INT not null)")
        Dim etiqueta As New Label
        Dim serie As New PridaVik.Compruebaserie

        serie.correlativo(etiqueta, "SecuencialNumero", tabla, "1", "1")
        Assert.Equal("001-001-000000001", etiqueta.Text)

        cx.insertar("insert into " & tabla & " (SecuencialNumero, SecuencialTipo, FkEmpresa) values ('001-001-000000007', '1', 1)")
        serie.correlativo(etiqueta, "SecuencialNumero", tabla, "1", "1")
        Assert.Equal("001-001-000000008", etiqueta.Text)

        cx.insertar("insert into " & tabla & " (SecuencialNumero, SecuencialTipo, FkEmpresa) values ('001-001-999999999', '1', 1)")
        serie.correlativo(etiqueta, "SecuencialNumero", tabla, "1", "1")
        Assert.Equal("002-002-000000001", etiqueta.Text)
    End Sub

    <Fact>
    Public Sub UpsertIfExistsInsertaYLuegoActualiza()
        Dim cx As New PridaVik.Conexion
        Dim codigo = "U" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The text of Crea_bodega's save, first with no warehouse loaded, then for the one saved.
        Dim guardar = Function(bodegaId As String, nombre As String) "IF EXISTS (SELECT * FROM bodega where bodega_id = '" & bodegaId & "')
BEGIN
UPDATE bodega
SET codigo_bodega = '" & codigo & "', Nombre_bodega = '" & nombre & "', direccion = 'Sur' , telefono = '099'
WHERE bodega_id = " & bodegaId & "
END
ELSE
insert into bodega(codigo_bodega, Nombre_bodega, direccion, telefono)
values ('" & codigo & "','" & nombre & "','099','Sur')
"
        cx.consultatext(guardar("0", "Primera"))
        cx.conexion.Close()
        cx.consultatext("SELECT * FROM bodega where codigo_bodega = '" & codigo & "'")
        Dim id = cx.dr.Item("bodega_id").ToString()
        cx.conexion.Close()

        cx.consultatext(guardar(id, "Segunda"))
        cx.conexion.Close()
        cx.consulta("SELECT Nombre_bodega FROM bodega where codigo_bodega = '" & codigo & "'")
        Assert.Equal(1, cx.dv.Count)
        Assert.Equal("Segunda", cx.dv(0)("Nombre_bodega").ToString().Trim())
    End Sub

End Class
