Imports System.Data.SqlClient
Public Class Conexion

    ''instanciar 
    Public carpet As New Conexion_empresa
    ''' <summary>
    ''' Field initializers run in declaration order, so carpet exists before this path is built;
    ''' with carpeta set to "TELLAREX" the connection string comes from C:\TELLAREX\VN_EM.txt when
    ''' the instance is created.
    ''' </summary>
    Public fileReader As String = My.Computer.FileSystem.ReadAllText("C:\" & carpet.carpeta & "\VN_EM.txt")
    Public conexion As New SqlConnection(fileReader)
    Dim cmb As SqlCommandBuilder
    ''' <summary>
    ''' ds, da, comando, dv, dt and dr are shared by the methods below, so each call replaces or
    ''' reuses what the previous call left there.
    ''' </summary>
    Public ds As New DataSet
    Public da As SqlDataAdapter

    Public comando As SqlCommand
    Public dv As New DataView
    Public dt As New DataTable
    Public dr As SqlDataReader
    Public misProductos As New List(Of Producto)



#Region "Element Declarations"

    ''' <summary>
    ''' Objeto de formato 
    ''' </summary>
    Public Class Producto
        Public Property seleccion() As Boolean
        Public Property ProductoId() As String
        Public Property ProductoEstado() As String
        Public Property ProductoCod() As String
        Public Property ProductoDescripcion() As String
        Public Property ProductoPrecio1() As String
        Public Property ProductoPrecio2() As String
        Public Property ProductoCosto() As String
        Public Property ProductoUbicacion() As String
    End Class
#End Region

    ''' <summary>
    ''' Opens and immediately closes the connection; its only visible effect is the message shown
    ''' when opening fails.
    ''' </summary>
    Sub conectar()
        Try
            conexion.Open()
        Catch
            MessageBox.Show("Error al conectar")
        Finally
            conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Display and value both come from the same column, and DataSource is set after the members,
    ''' so the combo lists that column's values from the query.
    ''' </summary>
    Public Sub consultacombo(ByVal sql As String, ByVal combo As ComboBox, ByVal nombre As String)
        conexion.Open()
        Dim comando As New SqlCommand(sql, conexion)
        Dim da As New SqlDataAdapter(comando)
        Dim dt As New DataTable()

        da.Fill(dt)

        combo.DisplayMember = nombre
        combo.ValueMember = nombre
        combo.DataSource = dt

        conexion.Close()
    End Sub

    Public Sub consulta(ByVal sql As String)
        ' Clearing first makes Tables(0) the result of this query rather than of an earlier one,
        ' and dv is then bound to that table.
        ds.Tables.Clear()
        da = New SqlDataAdapter(sql, conexion)
        da.Fill(ds)
        dv.Table = ds.Tables(0)
    End Sub
    Public Sub consultavarios(ByVal sql As String, ByVal tabla As String)
        ds.Tables.Clear()
        da = New SqlDataAdapter(sql, conexion)
        ' Attaching a command builder lets a later da.Update on the named table generate its
        ' insert, update and delete commands from the select.
        cmb = New SqlCommandBuilder(da)
        da.Fill(ds, tabla)
    End Sub

    '  Función  

    Public Function consultagraba(ByVal sql As String)

        'objeto del formato producto 


        Try
            ' The adapter opens and closes the connection itself when it is closed.
            da = New SqlDataAdapter(sql, conexion)
            da.Fill(dt)
            Dim row As DataRow

            ' dt and misProductos are not cleared, so rows from each call are added after those of
            ' earlier calls; ProductoCosto is left unset.
            For Each row In dt.Rows
                'creamos el contenedor para los valores 
                misProductos.Add(New Producto With {.seleccion = False, .ProductoId = row("ProductoId"), .ProductoEstado = row("ProductoEstado"), .ProductoCod = row("ProductoCod"), .ProductoDescripcion = row("ProductoDescripcion"), .ProductoPrecio1 = row("ProductoPrecio1"), .ProductoPrecio2 = row("ProductoPrecio2"), .ProductoUbicacion = row("ProductoUbicacion")})


            Next

        Catch ex As Exception
            MessageBox.Show("Se produjo un error : " + ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the query gives at least one row; the connection and the reader in dr stay
    ''' open, so the caller reads from dr and must close the connection before another Open on this
    ''' instance.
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


    Function insertar(ByVal sql As String)
        conexion.Open()
        comando = New SqlCommand(sql, conexion)
        ' Returns True only when at least one row is affected; zero affected rows gives False.
        Dim Num As Integer = comando.ExecuteNonQuery()
        conexion.Close()
        If (Num > 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function insertar2(sql, foto)
        conexion.Open()
        comando = New SqlCommand(sql, conexion)
        ' The statement must use the @foto parameter, which receives the foto value as it is
        ' passed.
        comando.Parameters.AddWithValue("@foto", foto)
        Dim Num As Integer = comando.ExecuteNonQuery()
        conexion.Close()
        If (Num > 0) Then
            Return True
        Else
            Return False
        End If

    End Function


    Function eliminar(tabla, condicion)
        conexion.Open()
        ' With tabla "Productos" and condicion "ProductoId = 5" the text is "delete from Productos
        ' where ProductoId = 5".
        Dim sql As String = "delete from " + tabla + " where " + condicion
        comando = New SqlCommand(sql, conexion)
        Dim Num As Integer = comando.ExecuteNonQuery()
        conexion.Close()
        If (Num > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    Function Actualizar(tabla, campos, condicion)
        conexion.Open()
        ' campos is placed as the whole set list, such as "ProductoEstado = 'A'", and the result
        ' is True when a row changed.
        Dim sql As String = "update " + tabla + " set " + campos + " where " + condicion
        comando = New SqlCommand(sql, conexion)
        Dim Num As Integer = comando.ExecuteNonQuery()
        conexion.Close()
        If (Num > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Actualizar2(ByVal tabla, ByVal campos, ByVal condicion, foto)
        conexion.Open()
        Dim sql As String = "update " + tabla + " set " + campos + " where " + condicion
        comando = New SqlCommand(sql, conexion)

        ' As in insertar2, the update text must refer to @foto for the value to be used.
        comando.Parameters.AddWithValue("@foto", foto)

        Dim num As Integer = comando.ExecuteNonQuery()
        conexion.Close()
        If (num > 0) Then

            Return True
        Else
            Return False
        End If
    End Function


End Class
