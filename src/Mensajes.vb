Imports System.Xml.Serialization
''' <summary>
''' Holds one XML message entry; each property reads the child element named in its attribute.
''' </summary>
Public Class Mensajes
    <XmlElement("identificador")>
    Public Property Identificador As String

    <XmlElement("mensaje")>
    Public Property Mensaje As String

    <XmlElement("informacionAdicional")>
    Public Property InformacionAdicional As String

    <XmlElement("tipo")>
    Public Property Tipo As String
End Class
