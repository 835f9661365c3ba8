''' <summary>The SQL Server stand-in, through the program's own Conexion, Conexion_empresa and Compruebaserie.</summary>
Public Class SqlServerTests

    <Fact>
    Public Sub ConsultacomboListaLasEmpresas()
        Dim empresas As New PridaVik.Conexion_empresa
        Dim combo As New ComboBox
        empresas.consultacombo("SELECT Nombre_empresa FROM Empresa", combo, "Nombre_empresa")
        ' The combo's DataSource is read back as a DataTable, so consultacombo has to bind one
        ' that has a column of the given name.
        Dim nombres = CType(combo.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("Nombre_empresa").ToString())
        ' Passes only if the database already holds a company named EMPRESA DEMO.
        Assert.Contains("EMPRESA DEMO", nombres)
    End Sub

    <Fact>
    Public Sub CorrelativoSigueAlUltimoNumero()
        Dim cx As New PridaVik.Conexion
        ' A random eight-hex-digit suffix gives each run its own empty table.
        Dim tabla = "Secuencials_prueba_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        cx.insertar("CREATE TABLE " & tabla & " (SecuencialId INT IDENTITY(1,1) not null, SecuencialNumero nvarchar(max) null, SecuencialTipo nvarchar(max) null, FkEmpresa INT not null)")
        Dim etiqueta As New Label
        Dim serie As New PridaVik.Compruebaserie

        ' On an empty table the first number is 001-001-000000001. Later calls continue from the
        ' stored number.
        serie.correlativo(etiqueta, "SecuencialNumero", tabla, "1", "1")
        Assert.Equal("001-001-000000001", etiqueta.Text)

        cx.insertar("insert into " & tabla & " (SecuencialNumero, SecuencialTipo, FkEmpresa) values ('001-001-000000007', '1', 1)")
        serie.correlativo(etiqueta, "SecuencialNumero", tabla, "1", "1")
        Assert.Equal("001-001-000000008", etiqueta.Text)

        ' After 999999999 the last block wraps to 000000001, and both three-digit prefixes step up
        ' from 001 to 002.
        cx.insertar("insert into " & tabla & " (SecuencialNumero, SecuencialTipo, FkEmpresa) values ('001-001-999999999', '1', 1)")
        serie.correlativo(etiqueta, "SecuencialNumero", tabla, "1", "1")
        Assert.Equal("002-002-000000001", etiqueta.Text)
    End Sub

End Class
