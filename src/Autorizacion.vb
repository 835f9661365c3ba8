Imports System.Xml.Serialization

''' <summary>One authorization in the answer of the SRI offline authorization service.</summary>
Public Class Autorizacion
    ''' <summary>
    ''' The element names match the SRI answer exactly, and each value, dates included, is kept as
    ''' text with no conversion.
    ''' </summary>
    <XmlElement("estado")>
    Public Property Estado As String
    <XmlElement("numeroAutorizacion")>
    Public Property NumeroAutorizacion As String
    <XmlElement("fechaAutorizacion")>
    Public Property FechaAutorizacion As String
    <XmlElement("ambiente")>
    Public Property Ambiente As String
    ''' <summary>
    ''' The authorized document arrives as one string, not as nested elements, so any use of its
    ''' fields needs a separate XML parse.
    ''' </summary>
    <XmlElement("comprobante")>
    Public Property Comprobante As String

    <XmlArray(ElementName:="mensajes")>
    <XmlArrayItem(GetType(Mensajes), ElementName:="mensaje")>
    Public Property Mensajes As List(Of Mensajes)
End Class
