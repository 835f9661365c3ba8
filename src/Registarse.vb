Imports System.Net.Mail
Imports System.IO

Public Class Registarse
    ''' <summary>
    ''' Shared by the form load and the company selection handler; its carpeta value also names the
    ''' folder under C:\ where the selected company's connection string is written.
    ''' </summary>
    Dim conexion_empres As New Conexion_empresa
    Dim connectionString As String
    ''' <summary>
    ''' Re-entry flag for ComboBox1_SelectedIndexChanged, set while the selected company's row is
    ''' read and its file is written.
    ''' </summary>
    Dim isHandlingEvent As Boolean = False
    ''' <summary>
    ''' Fills the company list, starts the form in the plain user role and keeps the administrator
    ''' key inputs locked until that role is picked.
    ''' </summary>
    Private Sub Registarse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargaempresas()
        ComboBox2.Text = "Usuario"

        MetroTextBox7.Enabled = False
        ComboBox3.Enabled = False

    End Sub
    Private Sub cargaempresas()
        conexion_empres.consultacombo("SELECT Nombre_empresa FROM Empresa", ComboBox1, "Nombre_empresa")
        conexion_empres.conexion.Close()
    End Sub

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        ' Or, not OrElse, so every field is tested. Only the six text boxes and the first two
        ' combos are required; the key box and the administrator combo are checked by the
        ' administrator branch instead.
        If MetroTextBox1.Text = vbNullString Or MetroTextBox2.Text = vbNullString Or MetroTextBox3.Text = vbNullString Or MetroTextBox4.Text = vbNullString _
            Or MetroTextBox5.Text = vbNullString Or MetroTextBox6.Text = vbNullString Or ComboBox1.Text = vbNullString Or ComboBox2.Text = vbNullString Then
            MessageBox.Show("Ingrese los campos obligatorios")
        Else

            ' Any role text other than these two values does nothing when the button is pressed.
            If ComboBox2.Text = "Administrador" Then
                Dim conexion As New Conexion
                Dim claveGuardada As String

                ' The key must be one mailed to the administrator chosen in ComboBox3; no row gives "".
                conexion.conexion.Open()
                conexion.comando = New SqlClient.SqlCommand("Select clave_gen FROM CODIGOS where clave_gen = @clave AND UsuarioId IN (Select UsuarioId FROM Usuarios where UsuarioNombre = @administrador)", conexion.conexion)
                conexion.comando.Parameters.AddWithValue("@clave", MetroTextBox7.Text)
                conexion.comando.Parameters.AddWithValue("@administrador", ComboBox3.Text)
                claveGuardada = Convert.ToString(conexion.comando.ExecuteScalar())

                conexion.conexion.Close()
                ' The query filters on the typed key, so a matching row returns exactly that text
                ' and the comparison succeeds only when the key exists for that administrator.
                If claveGuardada = MetroTextBox7.Text Then
                    ingreso()
                Else
                    MessageBox.Show("clave no coincide")
                End If
            ElseIf ComboBox2.Text = "Usuario" Then
                ingreso()

            End If

        End If

    End Sub
    Public Sub ingreso()
        ' The password and its confirmation must match; otherwise only Label19 is shown, and
        ' clicking the confirmation box hides it again.
        If MetroTextBox2.Text = MetroTextBox3.Text Then

            Dim conexion As New Conexion
            Dim empresaid As String
            ' Single quotes are doubled so the company name can sit inside a SQL string literal;
            ' the same escaping is used for every typed value below.
            conexion.consultatext("Select * FROM Empresas where EmpresaNombre = '" + ComboBox1.Text.Replace("'", "''") + "'")
            empresaid = conexion.dr.Item("EmpresaId").ToString()
            conexion.conexion.Close()
            ' The password goes through ENCRYPTBYPASSPHRASE, so it is stored encrypted rather than
            ' as typed. State is fixed at 'act', id_parametros at 1, and rol is copied from the
            ' role combo.
            conexion.insertar("INSERT INTO Usuarios (
         UsuarioNombre
        ,Email
        ,Password
        ,Nombre_usuario
        ,UsuarioEstado
        ,Cedula_usuario
        ,id_parametros
        ,EmpresaId
        ,rol
        )
    VALUES (
         '" + MetroTextBox1.Text.Replace("'", "''") + "'
        ,'" + MetroTextBox4.Text.Replace("'", "''") + "'
        ,ENCRYPTBYPASSPHRASE('password', '" + MetroTextBox2.Text.Replace("'", "''") + "')
        ,'" + MetroTextBox5.Text.Replace("'", "''") + "' 
        ,'act'
        ,'" + MetroTextBox6.Text.Replace("'", "''") + "'
        ,1
        ,'" + empresaid + "'
        ,'" + ComboBox2.Text + "'
    )")


            conexion.conexion.Close()
            ' The new row is read back by user name to learn the UsuarioId the database assigned,
            ' which the Parametros row needs.
            conexion.consultatext("Select * FROM Usuarios where UsuarioNombre = '" + MetroTextBox1.Text.Replace("'", "''") + "'")
            Dim Usuario_Id As String
            Usuario_Id = conexion.dr.Item("UsuarioId").ToString()
            conexion.conexion.Close()
            If ComboBox2.Text = "Administrador" Then
                ' Administrators get every parameter flag set to '1'.
                conexion.insertar("INSERT INTO Parametros (UsuarioId, precio_factura, eniar_correo, envio_sri, impre_fac, visual_fac, impre_fac_load, visual_fac_load, producto_iva, mostrar_precio, mostrar_com_ven, empresa_parametro, acceso_parametro, producto_iva_crea) 
    VALUES ('" + Usuario_Id + "','1','1','1','1','1','1','1','1','1','1','1','1','1')")
                conexion.conexion.Close()
                ' A key registers one administrator only.
                conexion.conexion.Open()
                ' The key is removed only after the user and parameter rows are written, so a
                ' failure before this point leaves the key usable again.
                conexion.comando = New SqlClient.SqlCommand("DELETE FROM CODIGOS WHERE clave_gen = @clave", conexion.conexion)
                conexion.comando.Parameters.AddWithValue("@clave", MetroTextBox7.Text)
                conexion.comando.ExecuteNonQuery()
                conexion.conexion.Close()
            Else

                ' Differs from the administrator row only in acceso_parametro, which is '2' for
                ' plain users.
                conexion.insertar("INSERT INTO Parametros (UsuarioId, precio_factura, eniar_correo, envio_sri, impre_fac, visual_fac, impre_fac_load, visual_fac_load, producto_iva, mostrar_precio, mostrar_com_ven, empresa_parametro, acceso_parametro, producto_iva_crea) 
    VALUES ('" + Usuario_Id + "','1','1','1','1','1','1','1','1','1','1','1','2','1')")
                conexion.conexion.Close()
            End If

            MessageBox.Show("Usuario Registrado")
            ' On success the login form is shown and this form is only hidden, not closed.
            Sesion.Show()
            Me.Hide()

        Else
            Label19.Visible = True

        End If

    End Sub

    Public Sub insertparametros()

    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click

        Sesion.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Choosing Administrador disables the register button until a six-character key is typed.
    ''' Choosing Usuario unlocks it again and locks the key inputs.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.Text = "Administrador" Then
            MessageBox.Show("Para crear un nuevo adminisrador se envia una clave especial al correo a continuacion seleccione y comuniquese con el administrador")
            MetroTextBox7.Enabled = True
            ComboBox3.Enabled = True
            IconButton1.Enabled = False
            Label20.Visible = True

        ElseIf ComboBox2.Text = "Usuario" Then

            MetroTextBox7.Enabled = False
            ComboBox3.Enabled = False
            IconButton1.Enabled = True
            Label20.Visible = False

        End If
    End Sub

    Private Sub MetroTextBox2_Click(sender As Object, e As EventArgs) Handles MetroTextBox2.Click
        ' The mask is applied on the first click, not at load, so text typed before any click is
        ' shown plainly.
        MetroTextBox2.PasswordChar = "*"

    End Sub

    Private Sub MetroTextBox3_Click(sender As Object, e As EventArgs) Handles MetroTextBox3.Click


        MetroTextBox3.PasswordChar = "*"
        Label19.Visible = False
    End Sub

    ''' <summary>
    ''' Creates a one-time key, stores it in CODIGOS against the administrator chosen in ComboBox3,
    ''' then mails it to that administrator. The row is saved before sending, so if Send throws, the
    ''' key still exists.
    ''' </summary>
    Private Sub IconButton3_Click(sender As Object, e As EventArgs) Handles IconButton3.Click

        Dim RandomNumber As Integer
        Using generador As New System.Security.Cryptography.RNGCryptoServiceProvider()
            Dim bytesAleatorios(3) As Byte
            generador.GetBytes(bytesAleatorios)
            ' Four random bytes read as a UInt32, reduced Mod 600001 to 0–600000, then shifted to
            ' 400000–1000000. For example, 1200005 Mod 600001 = 3, giving the key 400003.
            RandomNumber = CInt(BitConverter.ToUInt32(bytesAleatorios, 0) Mod 600001UI) + 400000
        End Using


        Dim conexion As New Conexion
        Dim administradorId As String
        Dim correoAdministrador As String
        ' The chosen administrator's row supplies both the id stored with the key and the address
        ' the key is mailed to.
        conexion.consultatext("Select * FROM Usuarios where UsuarioNombre = '" + ComboBox3.Text.Replace("'", "''") + "'")
        administradorId = conexion.dr.Item("UsuarioId").ToString()
        correoAdministrador = conexion.dr.Item("Email").ToString()
        conexion.conexion.Close()
        Dim savedata As String
        ' The key is written as a bare number, while the administrator id is quoted.
        savedata = "insert into CODIGOS(clave_gen, UsuarioId) values(" + RandomNumber.ToString() + ", '" + administradorId + "')"
        conexion.insertar(savedata)
        conexion.conexion.Close()

        Dim correo As New MailMessage()
        correo.From = New MailAddress("registro@contable.example")
        correo.To.Add(correoAdministrador)
        correo.Subject = "Archivos XML Validados"

        correo.Body = "Clave de nuevo Administrador: " + RandomNumber.ToString()

        Dim smtp As New SmtpClient
        smtp.Host = "smtp.gmail.com"
        ' Port 587 with EnableSsl makes SmtpClient upgrade the connection with STARTTLS before
        ' authenticating.
        smtp.Port = 587
        smtp.EnableSsl = True
        smtp.Credentials = New System.Net.NetworkCredential("registro@contable.example", My.Settings.CorreoRegistroClave)
        smtp.Send(correo)
        MessageBox.Show("contactese con el administrador y proceda dar la clave de acceso")


    End Sub


    Private Sub ComboBox3_Click(sender As Object, e As EventArgs) Handles ComboBox3.Click


    End Sub

    ''' <summary>
    ''' Bound to both Click and TextChanged. It only ever enables the button; shortening the key
    ''' afterwards does not disable it again.
    ''' </summary>
    Private Sub MetroTextBox7_Click(sender As Object, e As EventArgs) Handles MetroTextBox7.Click, MetroTextBox7.TextChanged
        If MetroTextBox7.Text.Count = 6 Then
            IconButton1.Enabled = True
        End If

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Label20.Visible = True

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Changes raised while the previous selection is still being handled are ignored.
        If isHandlingEvent Then Return
        ' SelectedIndex is -1 when no item is selected, for example while the list is being
        ' refilled.
        If ComboBox1.SelectedIndex <> -1 Then
            isHandlingEvent = True

            conexion_empres.consultatext("SELECT * FROM Empresa WHERE Nombre_empresa = '" + ComboBox1.Text.Replace("'", "''") + "'")
            Dim servidor = conexion_empres.dr.Item("user_yes_no").ToString
            Dim baseDatos = conexion_empres.dr.Item("base_de_datos").ToString
            Dim userEspecifica = conexion_empres.dr.Item("user_especifica").ToString
            ' The server comes from the user_yes_no column and is always joined to the SQLEXPRESS
            ' instance. For example, PC1, Conta and Integrated Security=True give Data
            ' Source=PC1\SQLEXPRESS;Initial Catalog=Conta;Integrated Security=True.
            Dim cadenaEmpresa = "Data Source=" + servidor + "\SQLEXPRESS;Initial Catalog=" + baseDatos + ";" + userEspecifica
            conexion_empres.conexion.Close()
            ' The old file is deleted first so the new string replaces it instead of being
            ' appended.
            If File.Exists("C:\" + conexion_empres.carpeta + "\VN_EM.txt") Then
                My.Computer.FileSystem.DeleteFile("C:\" + conexion_empres.carpeta + "\VN_EM.txt")
            End If
            Dim rutaVnEm = "C:\" + conexion_empres.carpeta + "\VN_EM.txt"
            Dim fs As FileStream = File.Create(rutaVnEm)
            ' GetBytes does not emit the byte-order mark even though the encoding was created with
            ' one, so the file holds only the string's bytes.
            Dim bytes As Byte() = New System.Text.UTF8Encoding(True).GetBytes(cadenaEmpresa)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            isHandlingEvent = False
            ' The administrators of the chosen company, who can be mailed a key.
            Dim administradores As New Conexion
            ' The query selects every user whose rol is 'Administrador', with no company filter,
            ' and loads them into ComboBox3 through a fresh Conexion.
            administradores.consultacombo("SELECT UsuarioNombre FROM Usuarios WHERE rol = 'Administrador'", ComboBox3, "UsuarioNombre")
        End If
    End Sub
End Class
