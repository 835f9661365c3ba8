Imports System.IO
Imports Domain

''' <summary>Login, registration and password recovery from the login window.</summary>
Public Class SesionTests

    ''' <summary>
    ''' Returns the program's My.Forms. Its default instances are the ones the program itself shows,
    ''' so tests see the same login window Form1 returns to.
    ''' </summary>
    Private Shared Function Formularios() As PridaVik.My.MyProject.MyForms
        Return PridaVik.My.MyProject.Forms
    End Function

    <Fact>
    Public Sub AdminEntraAlMenuYCerrarloVuelveAlLogin()
        Dim sesion = Formularios().Sesion
        ' Fills the company list before a company is chosen.
        sesion.cargaempres()
        sesion.ComboBox1.SelectedIndex = sesion.ComboBox1.FindStringExact("EMPRESA DEMO")
        sesion.User.Text = "ADMIN"
        sesion.Pass.Text = "ADMIN"
        ' Runs the login routine directly, with the company and credentials set above.
        sesion.sesionini()

        Dim principal = Formularios().Form1
        Assert.True(principal.Visible)
        Assert.Equal("ADMIN", principal.Label1.Text)
        Assert.Equal("1790011674001", principal.Label5.Text)
        Assert.Equal("EMPRESA DEMO", principal.Label6.Text)
        ' Label12's "ok" matches the SERIAL key that SerialDemoYSerialDesconocido restores.
        Assert.Equal("1", principal.Label17.Text)
        Assert.Equal("ok", principal.Label12.Text)
        ' lblivasubido must parse to 1.15, compared to three decimal places.
        Assert.Equal(1.15, CDbl(principal.lblivasubido.Text), 3)

        principal.Close()
        ' Closing the main window brings back the login window with the user box emptied.
        Assert.True(sesion.Visible)
        Assert.Equal("", sesion.User.Text)
    End Sub

    <Fact>
    Public Sub ClaveErradaNoEntra()
        Dim sesion = Formularios().Sesion
        sesion.cargaempres()
        sesion.ComboBox1.SelectedIndex = sesion.ComboBox1.FindStringExact("EMPRESA DEMO")
        sesion.User.Text = "ADMIN"
        sesion.Pass.Text = "otra"
        Using dialogos As New Dialogos
            sesion.sesionini()
            ' A wrong password for the chosen company is answered with this message.
            Assert.Contains("Clave o usuario incorrecto de la empresa", dialogos.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub LoginCompruebaClaveYEmpresa()
        Dim cx As New PridaVik.Conexion
        ' The extra user belongs to company 2.
        cx.insertar("INSERT INTO Usuarios (UsuarioNombre, Email, Password, EmpresaId, rol) VALUES ('DE_OTRA', 'otra@correo.example', ENCRYPTBYPASSPHRASE('password', 'clave2'), 2, 'Usuario')")
        Dim usuarios As New UserModel
        Assert.True(usuarios.LOGIN("ADMIN", "ADMIN", "1"))
        Assert.False(usuarios.LOGIN("ADMIN", "ADMIN2", "1"))
        ' The same credentials fail for company 1 and succeed for company 2, so LOGIN also checks
        ' the company id.
        Assert.False(usuarios.LOGIN("DE_OTRA", "clave2", "1"))
        Assert.True(usuarios.LOGIN("DE_OTRA", "clave2", "2"))
    End Sub

    <Fact>
    Public Sub UsuarioRegistradoPuedeEntrar()
        Dim registro As New PridaVik.Registarse
        Dim nombre = "U" & Guid.NewGuid().ToString("N").Substring(0, 6)
        registro.Show()
        registro.ComboBox1.SelectedIndex = registro.ComboBox1.FindStringExact("EMPRESA DEMO")
        registro.MetroTextBox1.Text = nombre
        registro.MetroTextBox2.Text = "secreta"
        registro.MetroTextBox3.Text = "secreta"
        registro.MetroTextBox4.Text = nombre & "@correo.example"
        registro.MetroTextBox5.Text = "Usuario de prueba"
        registro.MetroTextBox6.Text = "1710034065"
        Using dialogos As New Dialogos
            Clic(registro.IconButton1)
            ' Registration confirms with a message, and the new user can then log in to company 1.
            Assert.Contains("Usuario Registrado", dialogos.Textos)
        End Using
        registro.Close()
        Assert.True(New UserModel().LOGIN(nombre, "secreta", "1"))
    End Sub

    ''' <summary>Registers an administrator with the key typed into the form; returns the messages shown.</summary>
    Private Shared Function RegistrarAdministrador(nombre As String, clave As String) As List(Of String)
        Dim registro As New PridaVik.Registarse
        ' Removes the connection file. Choosing a company in ComboBox1 writes that file again (see
        ' ElegirEmpresaEscribeSuConexion).
        File.Delete("C:\TELLAREX\VN_EM.txt")
        Using dialogos As New Dialogos
            registro.Show()
            registro.ComboBox1.SelectedIndex = registro.ComboBox1.FindStringExact("EMPRESA DEMO")
            registro.ComboBox2.SelectedItem = "Administrador"
            registro.ComboBox3.SelectedIndex = registro.ComboBox3.FindStringExact("ADMIN")
            registro.MetroTextBox1.Text = nombre
            registro.MetroTextBox2.Text = "secreta"
            registro.MetroTextBox3.Text = "secreta"
            registro.MetroTextBox4.Text = nombre & "@correo.example"
            registro.MetroTextBox5.Text = "Administrador de prueba"
            registro.MetroTextBox6.Text = "1710034065"
            ' MetroTextBox7 holds the administrator key, which must match a row in CODIGOS.
            registro.MetroTextBox7.Text = clave
            Assert.True(registro.IconButton1.Enabled)
            Clic(registro.IconButton1)
            registro.Close()
            Return dialogos.Textos
        End Using
    End Function

    <Fact>
    Public Sub AdministradorSeRegistraUnaVezPorClave()
        Dim nombre = "A" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' A key not in CODIGOS is refused, and no user is created.
        Assert.Contains("clave no coincide", RegistrarAdministrador(nombre, "000000"))
        Assert.False(New UserModel().LOGIN(nombre, "secreta", "1"))

        ' Random.Next excludes its upper bound, so the key is a six-digit number from 100000 to
        ' 999998.
        Dim clave = New Random().Next(100000, 999999).ToString()
        Call New PridaVik.Conexion().insertar("INSERT INTO CODIGOS (clave_gen, UsuarioId) VALUES ('" & clave & "', 1)")
        Assert.Contains("Usuario Registrado", RegistrarAdministrador(nombre, clave))
        Assert.True(New UserModel().LOGIN(nombre, "secreta", "1"))
        ' Reusing the same key for another name is refused, so each key registers one
        ' administrator.
        Assert.Contains("clave no coincide", RegistrarAdministrador(nombre & "B", clave))
    End Sub

    <Fact>
    Public Sub RecuperarClaveLaEnviaPorCorreo()
        ' PRIDAVIK_CORREO names the folder that receives sent mail as files. Counting first lets
        ' the new file be found.
        Dim correo = Environment.GetEnvironmentVariable("PRIDAVIK_CORREO")
        Dim antes = Directory.GetFiles(correo).Length
        Dim texto = New UserModel().recoverPassword("TEST@GMAIL.COM")
        Assert.Contains("TEST@GMAIL.COM", texto)
        ' Files sorted by write time, skipping the earlier count, leave only those written by this
        ' call.
        Dim nuevos = Directory.GetFiles(correo).OrderBy(Function(f) File.GetLastWriteTime(f)).Skip(antes).ToList()
        Assert.Single(nuevos)
        Dim mensaje = File.ReadAllText(nuevos(0))
        Assert.Contains("To: TEST@GMAIL.COM", mensaje)
        ' The body starts after the first blank line, which ends the headers. It is Base64 and is
        ' decoded as UTF-8.
        Dim cuerpo = mensaje.Substring(mensaje.IndexOf(vbCrLf & vbCrLf)).Trim()
        Assert.Contains("Su contraseña es: ADMIN", Text.Encoding.UTF8.GetString(Convert.FromBase64String(cuerpo)))

        Dim desconocido = New UserModel().recoverPassword("nadie@correo.example")
        Assert.Contains("no existe", desconocido)
        ' An unknown address answers "no existe" and writes no message, so the count rose by one
        ' only.
        Assert.Equal(antes + 1, Directory.GetFiles(correo).Length)
    End Sub

    <Fact>
    Public Sub ElegirEmpresaEscribeSuConexion()
        Dim empresas As New PridaVik.Conexion_empresa
        ' Adds company 90 with host PC02, database Segunda_base and the Integrated Security
        ' option.
        empresas.consultatext("INSERT INTO Empresa (empresa_id, Nombre_empresa, base_de_datos, user_yes_no, user_especifica, icono_asociado) VALUES (90, 'EMPRESA SEGUNDA', 'Segunda_base', 'PC02', 'Integrated Security=True', 0)")
        empresas.conexion.Close()
        Dim sesion As New PridaVik.Sesion
        Try
            sesion.cargaempres()
            Using dialogos As New Dialogos
                sesion.ComboBox1.SelectedIndex = sesion.ComboBox1.FindStringExact("EMPRESA SEGUNDA")
            End Using
            ' The connection string is built from the row: "Data Source=" + user_yes_no +
            ' "\SQLEXPRESS;Initial Catalog=" + base_de_datos + ";" + user_especifica.
            Assert.Equal("Data Source=PC02\SQLEXPRESS;Initial Catalog=Segunda_base;Integrated Security=True", File.ReadAllText("C:\TELLAREX\VN_EM.txt"))
        Finally
            ' Choosing the starter company again rewrites the file, which the final check
            ' confirms.
            sesion.ComboBox1.SelectedIndex = sesion.ComboBox1.FindStringExact("EMPRESA DEMO")
            empresas.consultatext("DELETE FROM Empresa WHERE empresa_id = 90")
            empresas.conexion.Close()
        End Try
        Assert.Contains("Initial Catalog=Virtual_LORVITOR_1;", File.ReadAllText("C:\TELLAREX\VN_EM.txt"))
    End Sub

End Class
