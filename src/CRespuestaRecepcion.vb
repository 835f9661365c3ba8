Imports System.Xml.Serialization

''' <summary>The answer of the SRI offline reception service (validarComprobante).</summary>
<XmlRoot("RespuestaRecepcionComprobante")>
Public Class CRespuestaRecepcion
    <XmlElement("estado")>
    Public Property Estado As String

    <XmlArray(ElementName:="comprobantes")>
    <XmlArrayItem(GetType(Comprobante), ElementName:="comprobante")>
    Public Property Comprobantes As List(Of Comprobante)

    ''' <summary>A received document and the messages about it.</summary>
    Public Class Comprobante
        <XmlElement("claveAcceso")>
        Public Property ClaveAcceso As String

        <XmlArray(ElementName:="mensajes")>
        <XmlArrayItem(GetType(Mensajes), ElementName:="mensaje")>
        Public Property Mensajes As List(Of Mensajes)
    End Class
End Class
