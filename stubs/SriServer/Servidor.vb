' Stand-in for the SRI offline web services (comprobantes-electronicos-ws), which cannot be reached
' from here: a small SOAP server on 127.0.0.1 (port 8085 unless told otherwise).
' Reception (RecepcionComprobantesOffline, validarComprobante) decodes the document it is sent,
' checks its XML signature and the check digit of its access key, and answers RECIBIDA, or DEVUELTA
' with a mensaje. Authorization (AutorizacionComprobantesOffline, autorizacionComprobante) answers
' AUTORIZADO for a received key (its number is the key), NO AUTORIZADO with a mensaje for a returned
' one, and no autorizaciones for a key it has not seen. A GET answers that the service is up.
' Usage: mono SriServer.exe [port]
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq

Namespace SriServer

    Public Module Servidor

        ''' <summary>Each access key received, with the document, or with the reason it was returned.</summary>
        Private ReadOnly Recibidos As New ConcurrentDictionary(Of String, String)
        Private ReadOnly Devueltos As New ConcurrentDictionary(Of String, String)

        Public Sub Main(args As String())
            Dim puerto = If(args.Length > 0, Integer.Parse(args(0)), 8085)
            Dim escucha As New HttpListener
            escucha.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
            escucha.Start()
            Console.WriteLine("SRI stand-in on 127.0.0.1:" & puerto)
            Do
                Dim contexto = escucha.GetContext()
                Try
                    Atender(contexto)
                Catch ex As Exception
                    Console.WriteLine("SRI stand-in: " & ex.Message)
                    contexto.Response.StatusCode = 500
                    contexto.Response.Close()
                End Try
            Loop
        End Sub

        Private Sub Atender(contexto As HttpListenerContext)
            Dim respuesta As String
            If contexto.Request.HttpMethod = "GET" Then
                ' Any GET, whatever its path or query, gets only this empty definitions element,
                ' whereas the SRI services answer a ?wsdl request with their full WSDL.
                respuesta = "<definitions name=""" & contexto.Request.Url.AbsolutePath & """/>"
            Else
                Dim pedido = XDocument.Load(contexto.Request.InputStream)
                If contexto.Request.Url.AbsolutePath.Contains("Recepcion") Then
                    respuesta = Sobre("validarComprobanteResponse", "http://ec.gob.sri.ws.recepcion", Recepcion(Elemento(pedido, "xml").Value))
                Else
                    respuesta = Sobre("autorizacionComprobanteResponse", "http://ec.gob.sri.ws.autorizacion", Autorizacion(Elemento(pedido, "claveAccesoComprobante").Value.Trim()))
                End If
            End If
            Dim bytes = Encoding.UTF8.GetBytes(respuesta)
            contexto.Response.ContentType = "text/xml; charset=utf-8"
            contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
            contexto.Response.Close()
        End Sub

        Private Function Elemento(documento As XDocument, nombre As String) As XElement
            Return documento.Descendants().First(Function(e) e.Name.LocalName = nombre)
        End Function

        Private Function Sobre(operacion As String, espacio As String, contenido As XElement) As String
            Dim soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
            Dim ns As XNamespace = espacio
            Return New XElement(soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", soap.NamespaceName),
                New XElement(soap + "Body", New XElement(ns + operacion, New XAttribute(XNamespace.Xmlns + "ns2", espacio), contenido))).ToString()
        End Function

        Private Function Mensajes(identificador As String, texto As String) As XElement
            Return New XElement("mensajes", New XElement("mensaje", New XElement("identificador", identificador),
                New XElement("mensaje", texto), New XElement("tipo", "ERROR")))
        End Function

        Private Function Recepcion(base64 As String) As XElement
            Dim xml = Encoding.UTF8.GetString(Convert.FromBase64String(base64)).TrimStart(ChrW(&HFEFF))
            Dim documento As New XmlDocument With {.PreserveWhitespace = True}
            documento.LoadXml(xml)
            Dim clave = documento.SelectSingleNode("//infoTributaria/claveAcceso")?.InnerText
            Dim motivo As String = Nothing
            Dim firma = documento.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)
            If firma.Count <> 1 Then
                motivo = "39|FIRMA INVALIDA: el comprobante no esta firmado"
            Else
                Dim firmado As New SignedXml(documento)
                firmado.LoadXml(CType(firma(0), XmlElement))
                If Not firmado.CheckSignature() Then motivo = "39|FIRMA INVALIDA: la firma no corresponde al comprobante"
            End If
            ' Reception checks only the signature and the check digit of the access key here,
            ' while SRI also validates the document against its schema and its data, so a document
            ' this server receives may still be returned there.
            If motivo Is Nothing AndAlso Not ClaveValida(clave) Then motivo = "35|ARCHIVO NO CUMPLE ESTRUCTURA XML: clave de acceso con digito verificador erroneo"
            If clave Is Nothing Then clave = ""
            Dim comprobante As New XElement("comprobante", New XElement("claveAcceso", clave))
            If motivo Is Nothing Then
                ' Received documents are kept only in memory and are gone after a restart. A key
                ' sent again is stored again and answered RECIBIDA, where SRI returns it as
                ' already registered.
                Recibidos(clave) = xml
                Return New XElement("RespuestaRecepcionComprobante", New XElement("estado", "RECIBIDA"), New XElement("comprobantes"))
            End If
            Devueltos(clave) = motivo
            comprobante.Add(Mensajes(motivo.Split("|"c)(0), motivo.Split("|"c)(1)))
            Return New XElement("RespuestaRecepcionComprobante", New XElement("estado", "DEVUELTA"), New XElement("comprobantes", comprobante))
        End Function

        ''' <summary>49 digits whose last one is the modulo 11 check digit of the first 48 (weights 2 to 7 from the right).</summary>
        Private Function ClaveValida(clave As String) As Boolean
            If clave Is Nothing OrElse clave.Length <> 49 OrElse Not clave.All(AddressOf Char.IsDigit) Then Return False
            Dim suma = 0, peso = 2
            For i = 47 To 0 Step -1
                suma += (AscW(clave(i)) - 48) * peso
                peso = If(peso = 7, 2, peso + 1)
            Next
            Dim digito = 11 - suma Mod 11
            If digito = 11 Then digito = 0
            If digito = 10 Then digito = 1
            Return digito = AscW(clave(48)) - 48
        End Function

        Private Function Autorizacion(clave As String) As XElement
            Dim respuesta = New XElement("RespuestaAutorizacionComprobante", New XElement("claveAccesoConsultada", clave))
            Dim autorizaciones As New XElement("autorizaciones")
            Dim xml As String = Nothing
            Dim motivo As String = Nothing
            If Recibidos.TryGetValue(clave, xml) Then
                autorizaciones.Add(New XElement("autorizacion", New XElement("estado", "AUTORIZADO"), New XElement("numeroAutorizacion", clave),
                    New XElement("fechaAutorizacion", DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz")), New XElement("ambiente", If(clave(23) = "2"c, "PRODUCCIÓN", "PRUEBAS")),
                    New XElement("comprobante", New XCData(xml)), New XElement("mensajes")))
            ElseIf Devueltos.TryGetValue(clave, motivo) Then
                Dim negada As New XElement("autorizacion", New XElement("estado", "NO AUTORIZADO"),
                    New XElement("fechaAutorizacion", DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz")), New XElement("ambiente", If(clave.Length > 23 AndAlso clave(23) = "2"c, "PRODUCCIÓN", "PRUEBAS")))
                negada.Add(Mensajes(motivo.Split("|"c)(0), motivo.Split("|"c)(1)))
                autorizaciones.Add(negada)
            End If
            respuesta.Add(New XElement("numeroComprobantes", autorizaciones.Elements().Count()), autorizaciones)
            Return respuesta
        End Function

    End Module

End Namespace
