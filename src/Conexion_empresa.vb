Imports System.Data.SqlClient
Imports System.IO.Directory
Public Class Conexion_empresa
    Public carpeta As String = "TELLAREX"

    ''' <summary>
    ''' carpeta is declared above, so it is already set when this initializer runs; the connection
    ''' string is read from C:\TELLAREX\TELLAREX.txt.
    ''' </summary>
    Private fileReader As String = My.Computer.FileSystem.ReadAllText("C:\" & carpeta & "\TELLAREX.txt")
    ''' <summary>
    ''' Exposes the same connection string text that opened conexion.
    ''' </summary>
    Public sqlarchivo As String = fileReader
    Public conexion As New SqlConnection(fileReader)
    Private cmb As SqlCommandBuilder
    Public ds As New DataSet
    Public da As SqlDataAdapter
    Public comando As SqlCommand
    Public dv As New DataView
    Public dt As New DataTable
    Public dr As SqlDataReader
    Public misProductos As New List(Of Conexion.Producto)
    Public serverna As String

    Public Sub consultacombo(ByVal sql As String, ByVal combo As ComboBox, ByVal nombre As String)
        Try
            ' No Open is needed because Fill opens and closes the connection when it is closed.
            Dim comando As New SqlCommand(sql, conexion)
            Dim da As New SqlDataAdapter(comando)
            Dim dt As New DataTable()

            da.Fill(dt)

            ' Depuración: Imprimir el contenido del DataTable en la consola
            For Each row As DataRow In dt.Rows
                Console.WriteLine(row(nombre).ToString())
            Next

            ' Verificar que la columna nombre existe en el DataTable
            If dt.Columns.Contains(nombre) Then
                ' Binding happens only when the column is present; otherwise a message names the
                ' missing column and the combo is left unchanged.
                combo.DisplayMember = nombre
                combo.ValueMember = nombre
                combo.DataSource = dt
            Else
                MessageBox.Show("La columna " & nombre & " no existe en el resultado de la consulta.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Like the Conexion version, the connection and reader stay open after returning True or
    ''' False.
    ''' </summary>
    Public Function consultatext(ByVal sql As String)
        conexion.Open()
        comando = New SqlCommand(sql, conexion)
        dr = comando.ExecuteReader()
        If dr.Read = True Then
            Return True

        Else

            Return False

        End If
    End Function



    Public Sub consulta(ByVal sql As String)
        ds.Tables.Clear()
        da = New SqlDataAdapter(sql, conexion)
        da.Fill(ds)
        ' Tables(0) is this query's first result set, since the tables were cleared before
        ' filling.
        dv.Table = ds.Tables(0)
    End Sub


End Class
