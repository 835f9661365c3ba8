Imports System.Data.SqlClient
Public Class Compruebaserie
    ' instancia de clase de conexion a base de datos
    Dim conexion As New Conexion

    ''' <summary>
    ''' Reads the highest stored number for the given sucursal and empresa, then writes the next
    ''' number into the label in the form 001-001-000000001.
    ''' </summary>
    Public Sub correlativo(etiqueta As Label, columna As String, tabla As String, sucursal As String, empresa As String)
        Dim num_factura As String
        Dim prefijo1 As String
        Dim prefijo2 As String

        Try
            ' The column is ordered descending and only the first row read is used as the latest
            ' number.
            Dim sql As String = "Select Top 3 " & columna & " From " & tabla & "
Where SecuencialTipo = @sucursal AND FkEmpresa = @empresa Order By " & columna & " Desc"
            conexion.conexion.Open()
            conexion.comando = New SqlCommand(sql, conexion.conexion)
            conexion.comando.Parameters.AddWithValue("@sucursal", sucursal)
            conexion.comando.Parameters.AddWithValue("@empresa", empresa)
            conexion.dr = conexion.comando.ExecuteReader()
            If conexion.dr.Read() Then
                num_factura = conexion.dr(columna).ToString()
            Else
                ' With no row for this sucursal and empresa, the empty value sends control to the
                ' starting number below.
                num_factura = ""
            End If
            conexion.conexion.Close()

            ' For "001-002-000000123", characters 1-3 give "001" and characters 5-7 give "002",
            ' skipping the dashes.
            prefijo1 = Mid(num_factura, 1, 3)
            prefijo2 = Mid(num_factura, 5, 3)

            ' Characters 9-17 hold the nine-digit sequence, here "000000123".
            Dim cadena As String = Mid(num_factura, 9, 9)
            If num_factura <> "" Then
                ' When the sequence is full, both prefixes go up by one and the sequence restarts
                ' at 1, so "001-001-999999999" becomes "002-002-000000001".
                If cadena = "999999999" Then
                    'aumentamos el prefijo
                    prefijo1 = prefijo1 + 1
                    If Len(prefijo1) = 1 Then prefijo1 = "00" & prefijo1
                    If Len(prefijo1) = 2 Then prefijo1 = "0" & prefijo1
                    prefijo2 = prefijo2 + 1
                    If Len(prefijo2) = 1 Then prefijo2 = "00" & prefijo2
                    If Len(prefijo2) = 2 Then prefijo2 = "0" & prefijo2
                    cadena = "000000001"
                    If Len(cadena) = 1 Then cadena = "00000000" & cadena
                    If Len(cadena) = 2 Then cadena = "0000000" & cadena
                    If Len(cadena) = 3 Then cadena = "000000" & cadena
                    If Len(cadena) = 4 Then cadena = "00000" & cadena
                    If Len(cadena) = 5 Then cadena = "0000" & cadena
                    If Len(cadena) = 6 Then cadena = "000" & cadena
                    If Len(cadena) = 7 Then cadena = "00" & cadena
                    If Len(cadena) = 8 Then cadena = "0" & cadena
                    etiqueta.Text = prefijo1 & "-" & prefijo2 & "-" & cadena
                Else
                    ' "000000123" + 1 gives "124", which the padding below turns back into nine
                    ' digits, "000000124".
                    cadena = cadena + 1
                    If Len(cadena) = 1 Then cadena = "00000000" & cadena
                    If Len(cadena) = 2 Then cadena = "0000000" & cadena
                    If Len(cadena) = 3 Then cadena = "000000" & cadena
                    If Len(cadena) = 4 Then cadena = "00000" & cadena
                    If Len(cadena) = 5 Then cadena = "0000" & cadena
                    If Len(cadena) = 6 Then cadena = "000" & cadena
                    If Len(cadena) = 7 Then cadena = "00" & cadena
                    If Len(cadena) = 8 Then cadena = "0" & cadena
                    etiqueta.Text = prefijo1 & "-" & prefijo2 & "-" & cadena
                End If
            Else
                etiqueta.Text = "001-001-000000001"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after errors too, so the connection is closed even when the query or a
            ' conversion fails.
            conexion.conexion.Close()
        End Try
    End Sub
End Class
