' Stand-in for SQL Server's client, System.Data.SqlClient, compiled into PridaVik: there is no SQL
' Server here. Each connection reaches the MariaDB database named by the connection string's
' Initial Catalog (or Database) through MySql.Data; the server, port, user and password are this
' stand-in's own setting (the environment variable PRIDAVIK_MARIADB, by default MariaDB on this
' machine), and the host named in the program's strings is not contacted. The T-SQL that the
' program sends is run by TSql.vb beside this file.
Imports System.Collections.Generic
Imports MySql.Data.MySqlClient

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Implements IDisposable

        Friend ReadOnly Base As MySqlConnection

        Public Sub New(connectionString As String)
            Dim leida As New Global.System.Data.Common.DbConnectionStringBuilder()
            leida.ConnectionString = connectionString.Trim()
            Dim cadena As New MySqlConnectionStringBuilder(If(Environment.GetEnvironmentVariable("PRIDAVIK_MARIADB"),
                "Server=127.0.0.1;Port=3306;Uid=root;Pwd=;"))
            For Each clave In {"Initial Catalog", "Database"}
                If leida.ContainsKey(clave) Then cadena.Database = CStr(leida(clave))
            Next
            cadena.SslMode = MySqlSslMode.None
            cadena.CharacterSet = "utf8mb4"
            cadena.AllowUserVariables = True
            Base = New MySqlConnection(cadena.ConnectionString)
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Base.State
            End Get
        End Property

        ''' <summary>Text such as '' goes into numeric columns as SQL Server takes it: no strict mode.</summary>
        Public Sub Open()
            Base.Open()
            Using modo As New MySqlCommand("SET SESSION sql_mode = 'NO_ENGINE_SUBSTITUTION'", Base)
                modo.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            Base.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Base.Dispose()
        End Sub
    End Class

    Public Class SqlParameterCollection
        Friend ReadOnly Lista As New List(Of MySqlParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As MySqlParameter
            Dim parametro As New MySqlParameter(parameterName, value)
            Lista.Add(parametro)
            Return parametro
        End Function

        Public Sub Clear()
            Lista.Clear()
        End Sub
    End Class

    Public Class SqlCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As SqlConnection
        Public ReadOnly Property Parameters As New SqlParameterCollection

        Public Sub New(cmdText As String, connection As SqlConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            ' Counts are added only for statements that are not SELECT, so a batch of SELECTs
            ' gives 0 here, whereas SqlCommand gives -1 for statements other than INSERT, UPDATE
            ' and DELETE.
            Return TSql.Ejecutar(CommandText, Connection.Base, Parameters.Lista).Afectadas
        End Function

        Public Function ExecuteReader() As SqlDataReader
            Return New SqlDataReader(TSql.Ejecutar(CommandText, Connection.Base, Parameters.Lista).Resultado)
        End Function

        Public Function ExecuteScalar() As Object
            Dim tabla = TSql.Ejecutar(CommandText, Connection.Base, Parameters.Lista).Resultado
            If tabla.Rows.Count = 0 OrElse tabla.Columns.Count = 0 Then Return Nothing
            Return tabla.Rows(0)(0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Reads the first result set of a command, which is already fetched whole.</summary>
    Public Class SqlDataReader
        Implements IDisposable

        Private ReadOnly tabla As DataTable
        Private fila As Integer = -1

        Friend Sub New(resultado As DataTable)
            tabla = resultado
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return tabla.Rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            fila += 1
            Return fila < tabla.Rows.Count
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                If Not tabla.Columns.Contains(name) Then Throw New IndexOutOfRangeException(name)
                Return tabla.Rows(fila)(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return tabla.Rows(fila)(i)
            End Get
        End Property

        Public Function GetString(i As Integer) As String
            ' CStr converts any value, so a number column gives its text, whereas
            ' SqlDataReader.GetString throws InvalidCastException for a column that is not a
            ' string.
            Return CStr(Item(i))
        End Function

        Public Sub Close()
            ' Close only moves past the last row, so a later Read returns False, whereas a closed
            ' SqlDataReader throws InvalidOperationException.
            fila = tabla.Rows.Count
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class SqlDataAdapter
        Private ReadOnly comando As SqlCommand

        Public Sub New(selectCommand As SqlCommand)
            comando = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As SqlConnection)
            comando = New SqlCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        ''' <summary>Appends the rows to the table, opening and closing a closed connection as ADO.NET does.</summary>
        Public Function Fill(dataTable As DataTable) As Integer
            Dim abrio = comando.Connection.State <> ConnectionState.Open
            If abrio Then comando.Connection.Open()
            Try
                Dim resultado = TSql.Ejecutar(comando.CommandText, comando.Connection.Base, comando.Parameters.Lista).Resultado
                For Each columna As DataColumn In resultado.Columns
                    If Not dataTable.Columns.Contains(columna.ColumnName) Then dataTable.Columns.Add(columna.ColumnName, columna.DataType)
                Next
                For Each fila As DataRow In resultado.Rows
                    Dim nueva = dataTable.NewRow()
                    For Each columna As DataColumn In resultado.Columns
                        nueva(columna.ColumnName) = fila(columna)
                    Next
                    dataTable.Rows.Add(nueva)
                Next
                Return resultado.Rows.Count
            Finally
                If abrio Then comando.Connection.Close()
            End Try
        End Function
    End Class

    Public Class SqlCommandBuilder
        ''' <summary>
        ''' The adapter is ignored: no INSERT, UPDATE or DELETE commands are built, as
        ''' SqlCommandBuilder builds them for its adapter, and SqlDataAdapter has no Update here to
        ''' use them.
        ''' </summary>
        Public Sub New(adapter As SqlDataAdapter)
        End Sub
    End Class

End Namespace
