Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>The MySQL side (licence server, katalog), the REST client and the serial helpers.</summary>
Public Class MySqlRestTests

    <Fact>
    Public Sub ServidorDeLicenciasRechaza()
        ' Opens the licence server connection before asking it about a serial.
        PridaVik.Conexiones.AbrirConexion()
        ' A made-up serial paired with this machine's CPU id must be refused.
        Assert.False(PridaVik.Seriales.VerificaEnLinea("serial", PridaVik.Seriales.CpuId()))
    End Sub

    <Fact>
    Public Sub InsertdatosAgregaUnPostEnKatalog()
        Dim codigo = "K" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Opens Conexionserver, which both insertdatos and the count query below use.
        PridaVik.Conexiones.AbrirConexion2()
        ' The Using block disposes the message capture as soon as the call returns.
        Using New Dialogos
            PridaVik.Registros.insertdatos(0, codigo, "foto.jpg")
        End Using
        Using cmd As New MySqlCommand("SELECT COUNT(*) FROM post WHERE code = @code AND image = 'foto.jpg' AND is_public = 1", PridaVik.Conexiones.Conexionserver)
            cmd.Parameters.AddWithValue("@code", codigo)
            ' Exactly one public post with this unique code and image must exist.
            Assert.Equal(1L, Convert.ToInt64(cmd.ExecuteScalar()))
        End Using
        ' Closed here because this test opened it through AbrirConexion2.
        PridaVik.Conexiones.Conexionserver.Close()
    End Sub

    <Fact>
    Public Sub SerialSeConvierteEnMd5Base64()
        ' The expected value is computed independently: the MD5 digest of the serial's UTF-16LE
        ' bytes, in Base64.
        Dim esperado = Convert.ToBase64String(MD5.Create().ComputeHash(Encoding.Unicode.GetBytes("ABC-123")))
        Assert.Equal(esperado, PridaVik.Seriales.ConvierteSerial("ABC-123"))
        ' A 16-byte MD5 digest takes six 3-byte groups of four characters each in Base64, so
        ' always 24 characters with "==" padding.
        Assert.Equal(24, esperado.Length)
        ' A converted serial that isn't stored is not found.
        Assert.False(PridaVik.Seriales.FindSerial(PridaVik.Seriales.ConvierteSerial("NO-ES-UN-SERIAL")))
    End Sub

    ''' <summary>Serves one request on 127.0.0.1 and keeps what arrived.</summary>
    Private Shared Function Servir(responder As String, ByRef url As String) As Threading.Tasks.Task(Of Tuple(Of HttpListenerRequest, String))
        ' Port 0 lets the system choose a free loopback port. The listener is stopped at once so
        ' HttpListener can bind that number.
        Dim puerto = New Sockets.TcpListener(IPAddress.Loopback, 0)
        puerto.Start()
        Dim numero = CType(puerto.LocalEndpoint, IPEndPoint).Port
        puerto.Stop()
        ' HttpListener prefixes must end with "/". The same URL is handed back through ByRef for
        ' the client call.
        url = "http://127.0.0.1:" & numero & "/api/"
        Dim escucha As New HttpListener
        escucha.Prefixes.Add(url)
        escucha.Start()
        Return Threading.Tasks.Task.Run(Function()
                                            ' GetContext blocks until one request arrives, so each
                                            ' call serves a single request. That is why Servir is
                                            ' called again for a second request.
                                            Dim contexto = escucha.GetContext()
                                            ' The body is read before responding, so Item2 holds
                                            ' exactly what the client sent.
                                            Dim cuerpo = New StreamReader(contexto.Request.InputStream).ReadToEnd()
                                            Dim bytes = Encoding.UTF8.GetBytes(responder)
                                            contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                            ' Closing the response completes it, which lets the
                                            ' client call return.
                                            contexto.Response.Close()
                                            Return Tuple.Create(contexto.Request, cuerpo)
                                        End Function)
    End Function

    <Fact>
    Public Sub MGetEnviaCabecerasYParametros()
        Dim url As String = Nothing
        Dim recibido = Servir("{""ok"":1}", url)
        ' The first list is sent as headers and the second as query-string parameters, as the
        ' assertions below check.
        Dim respuesta = New PridaVik.DBApi().MGet(url, New List(Of PridaVik.Parametro) From {New PridaVik.Parametro("X-Clave", "abc")},
                                                  New List(Of PridaVik.Parametro) From {New PridaVik.Parametro("ruc", "1790011674001")})
        Assert.Equal("{""ok"":1}", respuesta)
        ' Result waits for the listener task, which ends once the request has been served.
        Assert.Equal("abc", recibido.Result.Item1.Headers("X-Clave"))
        Assert.Equal("1790011674001", recibido.Result.Item1.QueryString("ruc"))
    End Sub

    <Fact>
    Public Sub PostEnviaJsonSoloSinParametros()
        Dim url As String = Nothing
        Dim recibido = Servir("creado", url)
        Dim respuesta = New PridaVik.DBApi().Post(url, New List(Of PridaVik.Parametro) From {New PridaVik.Parametro("X-Clave", "abc")},
                                                  New List(Of PridaVik.Parametro), New With {.nombre = "EMPRESA DEMO"})
        Assert.Equal("creado", respuesta)
        Assert.Contains("""nombre"":""EMPRESA DEMO""", recibido.Result.Item2)

        recibido = Servir("formulario", url)
        respuesta = New PridaVik.DBApi().Post(url, New List(Of PridaVik.Parametro),
                                              New List(Of PridaVik.Parametro) From {New PridaVik.Parametro("ruc", "1790011674001")}, New With {.nombre = "NO"})
        Assert.Equal("formulario", respuesta)
        ' With a parameter, the body is exactly the form-encoded pair, and the object's JSON is
        ' not sent.
        Assert.Equal("ruc=1790011674001", recibido.Result.Item2)
    End Sub

End Class
