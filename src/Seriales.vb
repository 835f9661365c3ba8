' Handles serial hashing and checking for product activation. ConvierteSerial turns a typed serial
' into a Base64 MD5 hash kept in SerialConvertido, and FindSerial compares it with the hashes
' GetSerial adds to iList. VerificaXML and CreaRegistro save the serial to an XML file and to the
' current user's registry. VerificaEnLinea checks a hash against Registro_Software rows to see
' whether it is bound to this machine, whose CPU id CpuId reads through WMI. The shared fields
' carry state between these calls, so callers assign them before saving.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Xml
Imports MySql.Data.MySqlClient
Public Class Seriales
    Public Shared iList As New List(Of String)
    ''' <summary>
    ''' VerificaXML writes this value into app.xml, so callers assign it before that call.
    ''' </summary>
    Public Shared SerialProducto = "12345"
    Public Shared SerialConvertido As String

    Public Shared Sub GetSerial()
        ' Each call appends the same three hashes again, so the list grows with repeated
        ' FindSerial calls while the match result stays the same.
        iList.Add("Vvckzd5xBlPH5X/6pQL63Q==")
        iList.Add("9sDNleL5tPQ8kbYPlEGdyw==")
        iList.Add("H2uz1IU4sRXNVXvHutLaQw==")
    End Sub

    Public Shared Function VerificaXML()
        ' An existing file is kept as it is, so a new serial reaches it only after the file has
        ' been deleted.
        If File.Exists("C:\TELLAREX\app.xml") Then
            Return True
        Else
            Dim settings As New XmlWriterSettings
            settings.Indent = True

            Using writer As XmlWriter = XmlWriter.Create("C:\TELLAREX\app.xml", settings)
                writer.WriteStartDocument()
                writer.WriteStartElement("VerificadorSeriales")
                writer.WriteStartElement("serialinfo")
                writer.WriteElementString("serial", SerialProducto)
                writer.WriteEndElement()
                writer.WriteEndElement()
                writer.WriteEndDocument()
            End Using
        End If
        Return True
    End Function

    Public Shared Function ConvierteSerial(ByVal SourceText As String) As String
        ' UnicodeEncoding yields UTF-16 little-endian bytes, so the hash depends on that encoding.
        ' A 16-byte MD5 digest always encodes to 24 Base64 characters ending in "==".
        Dim ByteSourceText() As Byte = New UnicodeEncoding().GetBytes(SourceText)
        Dim md5Hasher As New MD5CryptoServiceProvider
        Dim ByteHash() As Byte = md5Hasher.ComputeHash(ByteSourceText)
        SerialConvertido = Convert.ToBase64String(ByteHash)
        Return Convert.ToBase64String(ByteHash)
    End Function

    Public Shared Function FindSerial(ByVal MiSerial As String) As Boolean
        Dim Localizado As Boolean = False
        GetSerial()

        For i = 0 To iList.Count - 1
            If iList(i).Contains(MiSerial) Then
                Localizado = True
            End If
        Next
        Return Localizado
    End Function

    Public Shared Function VerificaEnLinea(ByVal MiSerial As String, ByVal CpuID As String)

        Dim DABuscar As New MySqlDataAdapter("select * from Registro_Software where serialencriptado = @serialencriptado", Conexionserver)
        DABuscar.SelectCommand.Parameters.AddWithValue("@serialencriptado", MiSerial)
        Dim dsBuscado As New DataSet()
        Dim drBuscado As DataRow
        Dim MiCPUID As String

        Try

            DABuscar.Fill(dsBuscado)
            ' Only the first matching row decides the result. A cpu_cliente of "00000" accepts any
            ' machine, the caller's CPU id also accepts, and any other value rejects. No rows, or
            ' any exception, returns False.
            If dsBuscado.Tables(0).Rows.Count > 0 Then
                For Each drBuscado In dsBuscado.Tables(0).Rows

                    MiCPUID = CStr(drBuscado("cpu_cliente"))

                    If MiCPUID = "00000" Then
                        Return True
                    ElseIf MiCPUID = CpuID Then
                        Return True
                    Else
                        Return False
                    End If

                Next
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Sub CreaRegistro(ByVal Serial As String)
        My.Computer.Registry.CurrentUser.CreateSubKey("CalculaPlusSerial")
        ' SetValue creates the key it names if that key is missing, so the serial is stored there
        ' whatever subkey the line above created.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\ELDETRA", "Serial", Serial)
    End Sub

    Public Shared Function CpuId() As String
        Dim computer As String = "."

        ' "." points the WMI query at the local machine.
        Dim wmi As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & computer & "\root\cimv2")
        Dim objComponent As Object
        Dim SerialNumber As String = ""
        Dim AccessCards As Object = wmi.ExecQuery("Select * from Win32_Processor")
        For Each objComponent In AccessCards
            SerialNumber += ", " & objComponent.ProcessorId
        Next
        ' Each processor adds ", " followed by its ProcessorId, and Substring(2) removes the
        ' leading separator. Two CPUs give "A, B", and none gives an empty string.
        If SerialNumber.Length > 0 Then SerialNumber = SerialNumber.Substring(2)
        Return SerialNumber
    End Function

End Class
