Imports System.Xml.Serialization

''' <summary>
''' Deserialized with XmlSerializer from a RespuestaAutorizacionComprobante root element; each
''' property reads the child element named in its attribute.
''' </summary>
<XmlRoot("RespuestaAutorizacionComprobante")>
Public Class CRespuestaAutorizacion
    'autorizacion 
    <XmlElement("claveAccesoConsultada")>
    Public Property ClaveAcceso As String
    <XmlElement("estado")>
    Public Property Estado As String
    <XmlElement("numeroComprobantes")>
    Public Property NumeroComprobantes As Integer

    ''' <summary>
    ''' The list is read from an autorizaciones wrapper element, with one autorizacion child per
    ''' Autorizacion entry.
    ''' </summary>
    <XmlArray(ElementName:="autorizaciones")>
    <XmlArrayItem(GetType(Autorizacion), ElementName:="autorizacion")>
    Public Property Comprobantes As List(Of Autorizacion)

End Class
