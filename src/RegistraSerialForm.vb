' Handles product registration from a serial typed by the user. A "DEMO" entry edits the SERIAL
' table through Conexion. Any other text is hashed by Seriales, stored in the registry, written
' into a freshly created app.xml and checked against the known hashes, with a message box showing
' the outcome. Disposing the form turns the two timers on Form1 back on, and the form hides itself
' as it loads.
Imports MySql.Data.MySqlClient
Public Class RegistraSerialForm
    Dim conexi As New Conexion
    Private Sub btnRegistro_Click(sender As Object, e As EventArgs) Handles btnRegistro.Click
        If txtSerial.Text = "DEMO" Then
            ' The script inserts a DEMO row only when no row is marked 'ok' or 'DEMO'. If an 'ok'
            ' row exists, it is switched to DEMO and its clave_test is cleared. An existing DEMO
            ' row is left unchanged.
            Dim sqlupdate As String = "
        IF NOT EXISTS (SELECT * FROM SERIAL where clave_gen = 'ok' OR clave_gen = 'DEMO' )  
           BEGIN  
            insert into SERIAL(clave_gen) values ('" & txtSerial.Text & "')
           END  
        ELSE  
           BEGIN  
             IF EXISTS(SELECT * FROM SERIAL where clave_gen = 'ok')  
                BEGIN  
                   UPDATE SERIAL
                   SET clave_gen = 'DEMO', clave_test = ''
                   WHERE clave_gen = 'ok'
                END  
            END
        "

            conexi.insertar(sqlupdate)
            conexi.conexion.Close()
        Else

            Seriales.ConvierteSerial(txtSerial.Text)
            ' SerialProducto has to be set before VerificaXML runs, because that value is what
            ' gets written into the new app.xml.
            Seriales.SerialProducto = Seriales.SerialConvertido
            Seriales.CreaRegistro(Seriales.SerialConvertido)
            ' Deleting the file first makes VerificaXML write a new one, since it writes only when
            ' the file is absent.
            My.Computer.FileSystem.DeleteFile("C:\TELLAREX\app.xml")
            Seriales.VerificaXML()
            ' FindSerial compares the Base64 MD5 hash, not the typed text. The registry value and
            ' the XML file are already written at this point, whatever the result.
            If Seriales.FindSerial(Seriales.SerialConvertido) = False Then
                MessageBox.Show("Este Serial no es válido!", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else
                MessageBox.Show("Producto registrado exitosamente!", "Felicidades", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub RegistraSerialForm_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Re-enabling both timers here lets Form1 resume its timed work once this form is gone,
        ' however it was closed.
        Form1.Timer1.Enabled = True
        Form1.Timer2.Enabled = True
    End Sub

    Private Sub RegistraSerialForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Hide()
    End Sub
End Class
