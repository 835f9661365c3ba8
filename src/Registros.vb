' Reads and writes licence data on a MySQL server through the shared Conexionserver connection.
' RegistroEnLinea binds a CPU id to a plain serial. registrofecha copies the test key and id of
' the SERIAL row marked clave_gen = 'ok' into a new SERIAL row with a one-year expiry.
' actualizacupo looks that key up and keeps its expiry and key in shared fields, and insertdatos
' adds a post row. The 'ok' row is read through Conexion, whose connection is closed before the
' server command runs.
Imports MySql.Data.MySqlClient
Imports Commonda
Public Class Registros

    ''' <summary>
    ''' Returns True once the update runs without an exception, even when no row has that serial,
    ''' and returns False on any exception.
    ''' </summary>
    Public Shared Function RegistroEnLinea(ByVal CpuID As String, ByVal SerialPlano As String)
        Try
            Dim cmd As New MySqlCommand("update Registro_Software set cpu_cliente=@cpu_cliente where serial_plano=@serial_plano", Conexionserver)
            cmd.Parameters.AddWithValue("@cpu_cliente", CpuID)
            cmd.Parameters.AddWithValue("@serial_plano", SerialPlano)
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Filled by actualizacupo from the last matching row. They keep their earlier values when no
    ''' row matches.
    ''' </summary>
    Public Shared fechaactu As String
    Public Shared clave_testde As String

    Public Shared Function registrofecha()


        Dim x As DateTime = DateTime.Now

        ' Formatting to yyyy-MM-dd and converting back to Date drops the time of day, so the start
        ' date is today at midnight.
        Dim fechasumada1 As Date = x.ToString("yyyy-MM-dd")


        x = DateTime.Now
        x = x.AddYears(1)
        ' AddYears keeps the month and day, so the expiry falls on the same calendar day one year
        ' later, also at midnight.
        Dim fechasumada As Date = x.ToString("yyyy-MM-dd")

        Dim conect7 As New Conexion

        conect7.consultatext("SELECT * FROM SERIAL where clave_gen = 'ok'")


        ' These reads rely on dr holding the 'ok' row after consultatext. Each column is read as a
        ' String.
        Dim id_serial_ As String = conect7.dr("id_serial")
        Dim clavedemo As String = conect7.dr("clave_test")
        Dim clave_gen As String = conect7.dr("clave_gen")
        Dim Fechaingreso As String = conect7.dr("Fechaingreso")
        Dim Fechacaducidad As String = conect7.dr("Fechacaducidad")

        conect7.conexion.Close()

        ' The SELECT with WHERE NOT EXISTS inserts one row only when no SERIAL row already has
        ' this clave_test, so a second run with the same key adds nothing.
        Dim insertsql As String = "INSERT INTO SERIAL (clave_test,Fechaingreso,Fechacaducidad,id_serial)
SELECT * FROM (SELECT @clave_test,@Fechaingreso,@Fechacaducidad,@id_serial) AS tmp_name
WHERE NOT EXISTS (
    SELECT * FROM SERIAL WHERE clave_test = @clave_test
) LIMIT 1;
"

        Dim conect As New MySqlCommand(insertsql, Conexionserver)
        conect.Parameters.AddWithValue("@clave_test", clavedemo)
        conect.Parameters.AddWithValue("@Fechaingreso", fechasumada1)
        conect.Parameters.AddWithValue("@Fechacaducidad", fechasumada)
        conect.Parameters.AddWithValue("@id_serial", id_serial_)
        conect.ExecuteNonQuery()
        ' The message appears whether one row was inserted or none.
        MessageBox.Show("insert correcto")

    End Function

    Public Shared Function actualizacupo()


        Dim conect7 As New Conexion
        conect7.consultatext("SELECT * FROM SERIAL where clave_gen = 'ok'")


        Dim id_serial_ As String = conect7.dr("id_serial")
        Dim clavedemo As String = conect7.dr("clave_test")
        Dim clave_gen As String = conect7.dr("clave_gen")
        Dim Fechaingreso As String = conect7.dr("Fechaingreso")
        Dim Fechacaducidad As String = conect7.dr("Fechacaducidad")
        conect7.conexion.Close()

        ' Searches by the 'ok' row's test key. When several rows match, the loop leaves the shared
        ' fields holding the last row's values.
        Dim DABuscar = New MySqlDataAdapter("select * from SERIAL where clave_test = @clave_test", Conexionserver)
        DABuscar.SelectCommand.Parameters.AddWithValue("@clave_test", clavedemo)
        Dim dsBuscado = New DataSet()


        DABuscar.Fill(dsBuscado)
        If dsBuscado.Tables(0).Rows.Count > 0 Then
            For Each drBuscado As DataRow In dsBuscado.Tables(0).Rows

                fechaactu = CStr(drBuscado("Fechacaducidad"))
                clave_testde = CStr(drBuscado("clave_test"))
            Next
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Only codigo and foto feed the insert: codigo fills short_name, name, code and description,
    ''' and foto fills image.
    ''' </summary>
    Public Shared Function insertdatos(ByVal id As Integer, ByVal codigo As String, ByVal foto As String)

        Dim insertsql As String = "INSERT INTO post(
short_name,
name,
code,
description,
image,
is_featured,
is_public,
created_at,
category_id) 

values(
@short_name,
@name,
@code,
@description,
@image,
@is_featured,
@is_public,
@created_at,
@category_id)"

        Dim conect As New MySqlCommand(insertsql, Conexionserver)

        conect.Parameters.AddWithValue("@short_name", codigo)
        conect.Parameters.AddWithValue("@name", codigo)
        conect.Parameters.AddWithValue("@code", codigo)
        conect.Parameters.AddWithValue("@description", codigo)
        conect.Parameters.AddWithValue("@image", foto)
        ' New posts are not featured, are public, carry the current time and go into category 1.
        conect.Parameters.AddWithValue("@is_featured", 0)
        conect.Parameters.AddWithValue("@is_public", 1)
        conect.Parameters.AddWithValue("@created_at", DateTime.Now)
        conect.Parameters.AddWithValue("@category_id", 1)


        conect.ExecuteNonQuery()
        MessageBox.Show("insert correcto")
    End Function

End Class
