' Sends HTTP GET and POST requests through RestSharp and returns the response body as a string,
' with Parametro carrying the name and value pairs used for headers and parameters. Each call
' first forces TLS 1.2, builds a new client for the given URL, then adds every header and then
' every parameter before running the request.
Imports RestSharp

Public Class DBApi

    Public Function MGet(url As String, headers As List(Of Parametro), param_encode As List(Of Parametro)) As String
        ' These ServicePointManager settings are process-wide, so they also apply to any
        ' connection opened later in the program.
        System.Net.ServicePointManager.Expect100Continue = True
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim client As New RestClient()
        client.BaseUrl = New Uri(url)
        Dim request As New RestRequest()

        request.Method = Method.GET

        For Each item In headers
            request.AddHeader(item.Clave, item.Valor)
        Next

        For Each item In param_encode
            request.AddParameter(item.Clave, item.Valor)
        Next

        Return client.Execute(request).Content.ToString
    End Function

    Public Function Post(url As String, headers As List(Of Parametro), param_encode As List(Of Parametro), _json As Object) As String
        System.Net.ServicePointManager.Expect100Continue = True
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim client As New RestClient()
        client.BaseUrl = New Uri(url)
        Dim request As New RestRequest()

        request.Method = Method.POST

        For Each item In headers
            request.AddHeader(item.Clave, item.Valor)
        Next

        For Each item In param_encode
            request.AddParameter(item.Clave, item.Valor)
        Next
        ' The JSON body is sent only when the parameter list is empty; whenever parameters are
        ' given, _json is ignored.
        If param_encode.Count = 0 Then
            request.AddJsonBody(_json)
        End If


        Return client.Execute(request).Content.ToString
    End Function

End Class

Public Class Parametro
    Public Property Clave As String
    Public Property Valor As String

    Public Sub New()

    End Sub

    Public Sub New(_clave As String, _valor As String)
        Clave = _clave
        Valor = _valor
    End Sub
End Class
