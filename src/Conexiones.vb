' Opens a MySQL connection into the module-wide Conexionserver field that other code shares; both
' routines overwrite that field, so the one called last decides which database it points at.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Module Conexiones
    Public Conexionserver As MySqlConnection
    Public comando As MySqlCommand
    Public adaptador As MySqlDataAdapter
    Public Sub AbrirConexion()
        Try
            Dim cadena As String = "Server=dbserver.example;Database=agenda_db;Uid=app_admin;Pwd=YOUR_PASSWORD;"
            Conexionserver = New MySqlConnection(cadena)
            Conexionserver.Open()
        Catch ex As Exception
            ' Nothing is rethrown here, so after a failure callers should check Conexionserver's
            ' State before use.
            Err.Description.ToString()
        End Try
    End Sub
    Public Sub AbrirConexion2()
        Try
            Dim cadena As String = "Server=localhost;Database=katalog;Uid=root;Pwd="
            Conexionserver = New MySqlConnection(cadena)
            Conexionserver.Open()
        Catch ex As Exception
            Err.Description.ToString()
        End Try
    End Sub
End Module
