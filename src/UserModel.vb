Imports System.Data.SqlClient
Imports System.Net.Mail
Imports PridaVik

Namespace Global.Domain

    ''' <summary>The users of the selected company (Conexion): login and password recovery.</summary>
    Public Class UserModel

        ''' <summary>The user who logged in last, which the main window shows.</summary>
        Public Shared Property UsuarioId As String
        Public Shared Property UsuarioNombre As String

        ''' <summary>
        ''' True when the company's Usuarios holds that user with that password for that EmpresaId.
        ''' Passwords are stored with ENCRYPTBYPASSPHRASE('password', ...).
        ''' </summary>
        Public Function LOGIN(user As String, pass As String, empresaId As String) As Boolean
            Dim conexion As New Conexion
            conexion.conexion.Open()
            Try
                Dim comando As New SqlCommand("SELECT UsuarioId, UsuarioNombre FROM Usuarios WHERE UsuarioNombre = @usuario AND EmpresaId = @empresa
AND CONVERT(varchar(max), DECRYPTBYPASSPHRASE('password', Password)) = @clave", conexion.conexion)
                comando.Parameters.AddWithValue("@usuario", user)
                comando.Parameters.AddWithValue("@empresa", empresaId)
                comando.Parameters.AddWithValue("@clave", pass)
                Dim dr As SqlDataReader = comando.ExecuteReader()
                If dr.Read() Then
                    UsuarioId = dr.Item("UsuarioId").ToString()
                    UsuarioNombre = dr.Item("UsuarioNombre").ToString()
                    Return True
                End If
                Return False
            Finally
                conexion.conexion.Close()
            End Try
        End Function

        ''' <summary>
        ''' Mails the password of the user found by UsuarioNombre or Email to that user's Email, and
        ''' returns the text to show. An unknown user gets a text saying so, and nothing is sent.
        ''' </summary>
        Public Function recoverPassword(userRequesting As String) As String
            Dim conexion As New Conexion
            Dim nombre, email, clave As String
            conexion.conexion.Open()
            Try
                Dim comando As New SqlCommand("SELECT UsuarioNombre, Email, CONVERT(varchar(max), DECRYPTBYPASSPHRASE('password', Password)) AS Clave
FROM Usuarios WHERE UsuarioNombre = @usuario OR Email = @usuario", conexion.conexion)
                comando.Parameters.AddWithValue("@usuario", userRequesting)
                Dim dr As SqlDataReader = comando.ExecuteReader()
                If Not dr.Read() Then
                    Return "Lo sentimos, no existe una cuenta con ese usuario o correo."
                End If
                nombre = dr.Item("UsuarioNombre").ToString()
                email = dr.Item("Email").ToString()
                clave = dr.Item("Clave").ToString()
            Finally
                conexion.conexion.Close()
            End Try

            Dim correo As New MailMessage()
            correo.From = New MailAddress("registro@contable.example")
            correo.To.Add(email)
            correo.Subject = "Recuperación de contraseña"
            correo.Body = "Hola, " & nombre & vbCrLf & "Su contraseña es: " & clave

            Dim smtp As New SmtpClient
            smtp.Host = "smtp.gmail.com"
            smtp.Port = 587
            smtp.EnableSsl = True
            smtp.Credentials = New System.Net.NetworkCredential("registro@contable.example", My.Settings.CorreoRegistroClave)
            smtp.Send(correo)
            Return "Hola, " & nombre & ". Su contraseña fue enviada a su correo: " & email
        End Function

    End Class

End Namespace
