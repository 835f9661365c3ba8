' Part of the SQL Server stand-in (see SqlClient.vb): runs a T-SQL batch on MariaDB. The batch is
' split into statements, IF [NOT] EXISTS (...) with its BEGIN ... END and ELSE branches is decided
' here, and each statement is translated to MariaDB's dialect before it is sent: backslashes in
' literals, TOP, ISNULL, CONVERT, SUBSTRING from 0, the alias form "SELECT col = value",
' ENCRYPTBYPASSPHRASE and DECRYPTBYPASSPHRASE, sys.databases, CREATE DATABASE and the column types
' of CREATE TABLE.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Namespace Global.System.Data.SqlClient

    Friend Module TSql

        Friend Class Salida
            Public Resultado As DataTable
            Public Afectadas As Integer
        End Class

        Private Class Nodo
            Public Sentencia As List(Of String)
            Public Hijos As List(Of Nodo)
            Public Condicion As List(Of String)
            Public Negada As Boolean
            Public Entonces As Nodo
            Public Sino As Nodo
        End Class

        Private ReadOnly Inicios As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From
            {"INSERT", "UPDATE", "DELETE", "SELECT", "CREATE", "DROP", "ALTER", "TRUNCATE", "IF", "BEGIN", "END", "ELSE"}

        Friend Function Ejecutar(texto As String, conexion As MySqlConnection, parametros As List(Of MySqlParameter)) As Salida
            Dim salida As New Salida
            Dim fichas = Separar(texto)
            Dim i = 0
            For Each nodo In Bloque(fichas, i, False)
                Correr(nodo, conexion, parametros, salida)
            Next
            If salida.Resultado Is Nothing Then salida.Resultado = New DataTable()
            Return salida
        End Function

        ' ---- tokens: words, numbers, 'strings', [names], white space and comments, symbols ----

        Private Function Separar(texto As String) As List(Of String)
            Dim fichas As New List(Of String)
            Dim i = 0
            While i < texto.Length
                Dim c = texto(i)
                Dim inicio = i
                If Char.IsWhiteSpace(c) Then
                    While i < texto.Length AndAlso Char.IsWhiteSpace(texto(i))
                        i += 1
                    End While
                ElseIf c = "-"c AndAlso i + 1 < texto.Length AndAlso texto(i + 1) = "-"c Then
                    While i < texto.Length AndAlso texto(i) <> vbLf
                        i += 1
                    End While
                    fichas.Add(" ")
                    Continue While
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < texto.Length AndAlso texto(i + 1) = "'"c) Then
                    i = texto.IndexOf("'"c, i) + 1
                    Do
                        Dim fin = texto.IndexOf("'"c, i)
                        ' Syntax errors found here, and in Bloque, Uno and Parentesis, come out as
                        ' ArgumentException or NotSupportedException, not as the SqlException that
                        ' SQL Server's errors give.
                        If fin < 0 Then Throw New ArgumentException("Unclosed quotation mark: " & texto.Substring(inicio))
                        i = fin + 1
                        If i < texto.Length AndAlso texto(i) = "'"c Then i += 1 Else Exit Do
                    Loop
                ElseIf c = "["c Then
                    Dim fin = texto.IndexOf("]"c, i)
                    fichas.Add("`" & texto.Substring(i + 1, fin - i - 1) & "`")
                    i = fin + 1
                    Continue While
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                    While i < texto.Length AndAlso (Char.IsLetterOrDigit(texto(i)) OrElse texto(i) = "_"c OrElse texto(i) = "@"c OrElse texto(i) = "#"c OrElse texto(i) = "$"c)
                        i += 1
                    End While
                    If i < texto.Length AndAlso texto(i) = "."c AndAlso Char.IsDigit(c) Then
                        i += 1
                        While i < texto.Length AndAlso Char.IsDigit(texto(i))
                            i += 1
                        End While
                    End If
                Else
                    i += 1
                End If
                fichas.Add(texto.Substring(inicio, i - inicio))
            End While
            Return fichas
        End Function

        Private Function EsBlanco(ficha As String) As Boolean
            Return ficha.Trim() = ""
        End Function

        Private Function Es(ficha As String, palabra As String) As Boolean
            Return String.Equals(ficha, palabra, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Sub SaltarBlancos(fichas As List(Of String), ByRef i As Integer)
            While i < fichas.Count AndAlso (EsBlanco(fichas(i)) OrElse fichas(i) = ";")
                i += 1
            End While
        End Sub

        ' ---- statements and IF blocks ----

        Private Function Bloque(fichas As List(Of String), ByRef i As Integer, hastaEnd As Boolean) As List(Of Nodo)
            Dim nodos As New List(Of Nodo)
            Do
                SaltarBlancos(fichas, i)
                If i >= fichas.Count Then
                    If hastaEnd Then Throw New ArgumentException("Incorrect syntax: BEGIN without END.")
                    Return nodos
                End If
                If Es(fichas(i), "END") Then
                    If Not hastaEnd Then Throw New ArgumentException("Incorrect syntax near 'END'.")
                    i += 1
                    Return nodos
                End If
                If Es(fichas(i), "ELSE") Then Throw New ArgumentException("Incorrect syntax near 'ELSE'.")
                nodos.Add(Uno(fichas, i))
            Loop
        End Function

        Private Function Uno(fichas As List(Of String), ByRef i As Integer) As Nodo
            SaltarBlancos(fichas, i)
            If Es(fichas(i), "BEGIN") Then
                i += 1
                Return New Nodo With {.Hijos = Bloque(fichas, i, True)}
            End If
            If Es(fichas(i), "IF") Then
                Dim nodo As New Nodo
                i += 1
                SaltarBlancos(fichas, i)
                If Es(fichas(i), "NOT") Then
                    nodo.Negada = True
                    i += 1
                    SaltarBlancos(fichas, i)
                End If
                ' SQL Server takes any boolean condition after IF; here only EXISTS and NOT EXISTS
                ' over a query in parentheses are taken, and each is sent to MariaDB as SELECT
                ' EXISTS(...).
                If Not Es(fichas(i), "EXISTS") Then Throw New NotSupportedException("Only IF [NOT] EXISTS (...) is supported here.")
                i += 1
                SaltarBlancos(fichas, i)
                nodo.Condicion = Parentesis(fichas, i)
                nodo.Entonces = Uno(fichas, i)
                Dim j = i
                SaltarBlancos(fichas, j)
                If j < fichas.Count AndAlso Es(fichas(j), "ELSE") Then
                    i = j + 1
                    nodo.Sino = Uno(fichas, i)
                End If
                Return nodo
            End If
            Return New Nodo With {.Sentencia = Sentencia(fichas, i)}
        End Function

        ''' <summary>The tokens inside the parenthesis that starts at i; i ends past its closing one.</summary>
        Private Function Parentesis(fichas As List(Of String), ByRef i As Integer) As List(Of String)
            If fichas(i) <> "(" Then Throw New ArgumentException("Incorrect syntax near '" & fichas(i) & "'.")
            Dim nivel = 0
            Dim inicio = i
            Do
                If fichas(i) = "(" Then nivel += 1
                If fichas(i) = ")" Then nivel -= 1
                i += 1
            Loop Until nivel = 0
            Return fichas.GetRange(inicio + 1, i - inicio - 2)
        End Function

        ''' <summary>
        ''' One statement: it ends at a semicolon or where another statement starts at its own level.
        ''' A SELECT goes on an INSERT that has no VALUES, or follows UNION; an END or ELSE closes a CASE.
        ''' </summary>
        Private Function Sentencia(fichas As List(Of String), ByRef i As Integer) As List(Of String)
            Dim inicio = i
            Dim primera = fichas(i).ToUpperInvariant()
            Dim nivel = 0
            Dim casos = 0
            Dim conValues = False
            Dim anterior = ""
            i += 1
            While i < fichas.Count
                Dim f = fichas(i)
                If f = "(" Then nivel += 1
                If f = ")" Then nivel -= 1
                If nivel = 0 Then
                    If f = ";" Then Exit While
                    If Es(f, "VALUES") Then conValues = True
                    If Es(f, "CASE") Then casos += 1
                    If casos > 0 AndAlso Es(f, "END") Then
                        casos -= 1
                    ElseIf casos > 0 AndAlso Es(f, "ELSE") Then
                    ElseIf Inicios.Contains(f) Then
                        Dim sigue = Es(f, "SELECT") AndAlso ((primera = "INSERT" AndAlso Not conValues) OrElse Es(anterior, "UNION") OrElse Es(anterior, "ALL"))
                        If Not sigue Then Exit While
                    End If
                End If
                If Not EsBlanco(f) Then anterior = f
                i += 1
            End While
            Return fichas.GetRange(inicio, i - inicio)
        End Function

        ' ---- running ----

        Private Sub Correr(nodo As Nodo, conexion As MySqlConnection, parametros As List(Of MySqlParameter), salida As Salida)
            If nodo.Hijos IsNot Nothing Then
                For Each hijo In nodo.Hijos
                    Correr(hijo, conexion, parametros, salida)
                Next
            ElseIf nodo.Condicion IsNot Nothing Then
                Dim existe = CLng(Comando("SELECT EXISTS(" & Traducir(nodo.Condicion) & ")", conexion, parametros).ExecuteScalar()) <> 0
                If existe <> nodo.Negada Then
                    Correr(nodo.Entonces, conexion, parametros, salida)
                ElseIf nodo.Sino IsNot Nothing Then
                    Correr(nodo.Sino, conexion, parametros, salida)
                End If
            Else
                Dim sql = Traducir(nodo.Sentencia)
                Dim cmd = Comando(sql, conexion, parametros)
                If Es(nodo.Sentencia(0), "SELECT") Then
                    Using lector = cmd.ExecuteReader()
                        Dim tabla = Leer(lector)
                        ' Only the first SELECT's rows are kept; later SELECTs of the batch still
                        ' run but their rows are dropped, whereas SQL Server passes every result
                        ' set to the reader in turn.
                        If salida.Resultado Is Nothing Then salida.Resultado = tabla
                    End Using
                Else
                    salida.Afectadas += cmd.ExecuteNonQuery()
                End If
            End If
        End Sub

        ''' <summary>
        ''' A text parameter written as a date of the current culture (dd/MM/yyyy under es-EC) is sent
        ''' as that date, since SQL Server reads it so for this program's Spanish logins.
        ''' </summary>
        Private Function Comando(sql As String, conexion As MySqlConnection, parametros As List(Of MySqlParameter)) As MySqlCommand
            Dim cmd As New MySqlCommand(sql, conexion)
            For Each p In parametros
                Dim valor = If(p.Value, DBNull.Value)
                Dim fecha As DateTime
                If TypeOf valor Is String AndAlso Regex.IsMatch(CStr(valor), "^\d{1,2}/\d{1,2}/\d{4}") AndAlso
                   DateTime.TryParse(CStr(valor), CultureInfo.CurrentCulture, DateTimeStyles.None, fecha) Then valor = fecha
                cmd.Parameters.AddWithValue(p.ParameterName, valor)
            Next
            Return cmd
        End Function

        Private Function Leer(lector As MySqlDataReader) As DataTable
            Dim tabla As New DataTable()
            For c = 0 To lector.FieldCount - 1
                Dim nombre = lector.GetName(c)
                While tabla.Columns.Contains(nombre)
                    nombre &= "1"
                End While
                tabla.Columns.Add(nombre, lector.GetFieldType(c))
            Next
            Dim valores(lector.FieldCount - 1) As Object
            While lector.Read()
                lector.GetValues(valores)
                tabla.Rows.Add(valores)
            End While
            Return tabla
        End Function

        ' ---- translation of one statement ----

        Private Function Traducir(fichas As List(Of String)) As String
            Dim f As New List(Of String)(fichas)
            Dim esTabla = f.Count > 2 AndAlso (Es(f(0), "CREATE") OrElse Es(f(0), "ALTER")) AndAlso f.Exists(Function(x) Es(x, "TABLE"))
            Dim i = 0
            While i < f.Count
                Dim palabra = f(i).ToUpperInvariant()
                ' A backslash is a plain character in SQL Server's literals.
                If palabra.StartsWith("'") OrElse palabra.StartsWith("N'") Then f(i) = f(i).Replace("\", "\\")
                Select Case palabra
                    Case "TOP"
                        Dim j = Siguiente(f, i)
                        Dim n = f(j)
                        If n = "(" Then n = String.Concat(Parentesis(f, j)) Else j += 1
                        f.RemoveRange(i, j - i)
                        f.Insert(FinDeConsulta(f, i), " LIMIT " & n & " ")
                        Continue While
                    Case "ISNULL"
                        f(i) = "IFNULL"
                    Case "ENCRYPTBYPASSPHRASE", "DECRYPTBYPASSPHRASE", "CONVERT", "SUBSTRING"
                        Dim j = Siguiente(f, i)
                        If j < f.Count AndAlso f(j) = "(" Then
                            Dim lista = Argumentos(Parentesis(f, j))
                            f.RemoveRange(i, j - i)
                            f.Insert(i, Funcion(palabra, lista))
                        End If
                    Case "SYS"
                        If i + 2 < f.Count AndAlso f(i + 1) = "." AndAlso Es(f(i + 2), "databases") Then
                            f.RemoveRange(i, 3)
                            ' Only a name column is offered, and MariaDB's own schemas such as
                            ' information_schema and mysql are listed, whereas sys.databases has
                            ' many columns and lists master, tempdb, model and msdb.
                            f.Insert(i, "(SELECT IF(schema_comment <> '', schema_comment, schema_name) AS name FROM information_schema.schemata) AS sysdb")
                        End If
                    Case "DATABASE"
                        ' MariaDB keeps database names in lower case here, so the name as written is
                        ' kept in the comment, which sys.databases reads back.
                        Dim j = Siguiente(f, i)
                        If i > 0 AndAlso Es(f(Anterior(f, i)), "CREATE") AndAlso j < f.Count Then
                            f.Insert(j + 1, " COMMENT '" & f(j).Trim("`"c) & "'")
                        End If
                    Case "SELECT"
                        ComoAlias(f, i)
                    Case "IDENTITY"
                        If esTabla Then
                            Dim j = Siguiente(f, i)
                            If j < f.Count AndAlso f(j) = "(" Then Parentesis(f, j) Else j = i + 1
                            f.RemoveRange(i, j - i)
                            ' The seed and increment in parentheses are dropped, so numbering
                            ' follows MariaDB's AUTO_INCREMENT from 1, and the column becomes the
                            ' primary key, which IDENTITY alone does not make it.
                            f.Insert(i, "AUTO_INCREMENT PRIMARY KEY")
                        End If
                    Case "NVARCHAR", "VARCHAR", "NCHAR", "DATETIME2", "IMAGE", "BIT", "NTEXT"
                        If esTabla Then Tipo(f, i, palabra)
                End Select
                i += 1
            End While
            Return String.Concat(f)
        End Function

        Private Function Siguiente(f As List(Of String), i As Integer) As Integer
            Dim j = i + 1
            While j < f.Count AndAlso EsBlanco(f(j))
                j += 1
            End While
            Return j
        End Function

        Private Function Anterior(f As List(Of String), i As Integer) As Integer
            Dim j = i - 1
            While j > 0 AndAlso EsBlanco(f(j))
                j -= 1
            End While
            Return j
        End Function

        ''' <summary>Where the SELECT holding position i ends: at its closing parenthesis or the end.</summary>
        Private Function FinDeConsulta(f As List(Of String), i As Integer) As Integer
            Dim nivel = 0
            For j = i To f.Count - 1
                If f(j) = "(" Then nivel += 1
                If f(j) = ")" Then
                    If nivel = 0 Then Return j
                    nivel -= 1
                End If
            Next
            Return f.Count
        End Function

        Private Function Argumentos(dentro As List(Of String)) As List(Of String)
            Dim lista As New List(Of String)
            Dim actual As New StringBuilder
            Dim nivel = 0
            For Each ficha In dentro
                If ficha = "(" Then nivel += 1
                If ficha = ")" Then nivel -= 1
                If ficha = "," AndAlso nivel = 0 Then
                    lista.Add(actual.ToString().Trim())
                    actual.Clear()
                Else
                    actual.Append(ficha)
                End If
            Next
            lista.Add(actual.ToString().Trim())
            ' The arguments themselves may hold T-SQL functions.
            Return lista.ConvertAll(Function(a) Traducir(Separar(a)))
        End Function

        Private Function Funcion(nombre As String, a As List(Of String)) As String
            Select Case nombre
                Case "ENCRYPTBYPASSPHRASE"
                    ' The result is a hexadecimal string from MariaDB's AES_ENCRYPT, not SQL
                    ' Server's varbinary format, so values written one way cannot be read by the
                    ' other's decryption.
                    Return "HEX(AES_ENCRYPT(" & a(1) & ", " & a(0) & "))"
                Case "DECRYPTBYPASSPHRASE"
                    Return "AES_DECRYPT(UNHEX(" & a(1) & "), " & a(0) & ")"
                Case "CONVERT"
                    Dim tipo = a(0).ToUpperInvariant()
                    ' A third argument, the style, is dropped: CONVERT(varchar, fecha, 103) gives
                    ' dd/mm/yyyy on SQL Server, but here it becomes CAST(fecha AS CHAR), which
                    ' gives MariaDB's yyyy-mm-dd hh:mm:ss form.
                    If tipo.Contains("CHAR") Then Return "CAST(" & a(1) & " AS CHAR)"
                    If tipo.Contains("INT") Then Return "CAST(" & a(1) & " AS SIGNED)"
                    If tipo.StartsWith("DATE") Then Return "CAST(" & a(1) & " AS DATETIME)"
                    Return "CAST(" & a(1) & " AS " & a(0) & ")"
                Case Else
                    ' SQL Server counts a start below 1 against the length; MariaDB returns nothing.
                    Dim desde As Integer
                    If a.Count = 3 AndAlso Integer.TryParse(a(1), desde) AndAlso desde < 1 Then
                        Return "SUBSTRING(" & a(0) & ", 1, (" & a(2) & ") - " & (1 - desde) & ")"
                    End If
                    Return "SUBSTRING(" & String.Join(", ", a) & ")"
            End Select
        End Function

        ''' <summary>SELECT name = value, ... becomes SELECT value AS name, ... in the select list.</summary>
        Private Sub ComoAlias(f As List(Of String), i As Integer)
            Dim nivel = 0
            Dim inicioItem = Siguiente(f, i)
            Dim j = inicioItem
            While j <= f.Count
                Dim fin = j = f.Count
                If Not fin Then
                    If f(j) = "(" Then nivel += 1
                    If f(j) = ")" Then
                        If nivel = 0 Then fin = True Else nivel -= 1
                    End If
                    If nivel = 0 AndAlso (Es(f(j), "FROM") OrElse Es(f(j), "WHERE") OrElse Es(f(j), "ORDER") OrElse Es(f(j), "INTO")) Then fin = True
                End If
                If fin OrElse (nivel = 0 AndAlso f(j) = ",") Then
                    Dim igual = Siguiente(f, inicioItem)
                    If igual < j AndAlso f(igual) = "=" AndAlso Regex.IsMatch(f(inicioItem), "^[\p{L}_][\p{L}\d_]*$") Then
                        Dim nombre = f(inicioItem)
                        f.RemoveRange(inicioItem, igual + 1 - inicioItem)
                        j -= igual + 1 - inicioItem
                        f.Insert(j, " AS " & nombre & " ")
                        j += 1
                    End If
                    If fin Then Exit While
                    inicioItem = Siguiente(f, j)
                End If
                j += 1
            End While
        End Sub

        Private Sub Tipo(f As List(Of String), i As Integer, palabra As String)
            Dim j = Siguiente(f, i)
            Dim largo As String = Nothing
            If j < f.Count AndAlso f(j) = "(" Then
                Dim fin = j
                largo = String.Concat(Parentesis(f, fin)).Trim()
                f.RemoveRange(j, fin - j)
            End If
            Select Case palabra
                Case "NVARCHAR", "VARCHAR"
                    ' An NVARCHAR or VARCHAR column without a length becomes LONGTEXT, whereas SQL
                    ' Server gives such a column a length of 1.
                    f(i) = If(largo Is Nothing OrElse Es(largo, "max"), "LONGTEXT", "VARCHAR(" & largo & ")")
                Case "NCHAR"
                    f(i) = "CHAR(" & If(largo, "1") & ")"
                Case "DATETIME2"
                    ' A DATETIME2 column keeps seven decimal places of seconds on SQL Server;
                    ' DATETIME(6) keeps six, so the last digit is lost.
                    f(i) = "DATETIME(6)"
                Case "IMAGE"
                    f(i) = "LONGBLOB"
                Case "BIT"
                    ' TINYINT(1) keeps any value from -128 to 127, whereas a SQL Server BIT turns
                    ' every nonzero value into 1.
                    f(i) = "TINYINT(1)"
                Case "NTEXT"
                    f(i) = "LONGTEXT"
            End Select
        End Sub

    End Module

End Namespace
