Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' SOAP calls to the SRI offline web services: reception of a signed document and authorization by
''' access key. The service addresses are program settings (My.Settings).
''' </summary>
Public Class CSriws

    ''' <summary>
    ''' Both reception calls share Recepcion and differ only in which configured address they post
    ''' to.
    ''' </summary>
    Public Function RecepcionComprobantePrueba(xmlBase64 As String) As CRespuestaRecepcion
        Return Recepcion(My.Settings.SriRecepcionPruebas, xmlBase64)
    End Function

    Public Function RecepcionComprobanteOffline(xmlBase64 As String) As CRespuestaRecepcion
        Return Recepcion(My.Settings.SriRecepcion, xmlBase64)
    End Function

    Public Function AutorizacionComprobanteOffline(claveAcceso As String) As CRespuestaAutorizacion
        ' The key is joined into the markup as it stands, so it must contain no characters that
        ' are special in XML.
        Dim cuerpo = "<ec:autorizacionComprobante><claveAccesoComprobante>" & claveAcceso & "</claveAccesoComprobante></ec:autorizacionComprobante>"
        ' The authorization service uses its own namespace, and Leer finds the answer element by
        ' local name.
        Return Leer(Of CRespuestaAutorizacion)(Llamar(My.Settings.SriAutorizacion, "http://ec.gob.sri.ws.autorizacion", cuerpo), "RespuestaAutorizacionComprobante")
    End Function

    Private Function Recepcion(direccion As String, xmlBase64 As String) As CRespuestaRecepcion
        ' The caller must pass text that is already Base64-encoded; it goes into the <xml> element
        ' unchanged.
        Dim cuerpo = "<ec:validarComprobante><xml>" & xmlBase64 & "</xml></ec:validarComprobante>"
        Return Leer(Of CRespuestaRecepcion)(Llamar(direccion, "http://ec.gob.sri.ws.recepcion", cuerpo), "RespuestaRecepcionComprobante")
    End Function

    ''' <summary>Posts the SOAP envelope to the service (its address without "?wsdl") and returns the answer.</summary>
    Private Function Llamar(direccion As String, espacio As String, cuerpo As String) As XmlDocument
        ' The ec prefix is bound to espacio, so the body elements fall in that service's
        ' namespace.
        Dim sobre = "<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:ec=""" & espacio & """>" &
            "<soapenv:Header/><soapenv:Body>" & cuerpo & "</soapenv:Body></soapenv:Envelope>"
        ' Splitting at "?" drops a "?wsdl" suffix, so a WSDL address from the settings posts to
        ' the service endpoint; an address without "?" is used whole.
        Dim pedido = DirectCast(WebRequest.Create(direccion.Split("?"c)(0)), HttpWebRequest)
        pedido.Method = "POST"
        pedido.ContentType = "text/xml; charset=utf-8"
        Dim bytes = Encoding.UTF8.GetBytes(sobre)
        Using flujo = pedido.GetRequestStream()
            flujo.Write(bytes, 0, bytes.Length)
        End Using
        Dim respuesta As New XmlDocument
        ' GetResponse throws WebException on HTTP error statuses, so no answer is parsed in that
        ' case.
        Using contestacion = pedido.GetResponse(), lector = contestacion.GetResponseStream()
            respuesta.Load(lector)
        End Using
        Return respuesta
    End Function

    Private Function Leer(Of T)(respuesta As XmlDocument, raiz As String) As T
        ' Matching on local-name() ignores the prefix and namespace; if no element matches, nodo
        ' is Nothing and OuterXml throws.
        Dim nodo = respuesta.SelectSingleNode("//*[local-name()='" & raiz & "']")
        Using lector As New StringReader(nodo.OuterXml)
            ' Only that element's markup is deserialized, outside the envelope, so T's root name
            ' must be raiz, as CRespuestaRecepcion's XmlRoot is.
            Return DirectCast(New XmlSerializer(GetType(T)).Deserialize(lector), T)
        End Using
    End Function

End Class
