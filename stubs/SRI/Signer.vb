' Stand-in for the SRI signing library (namespace SRI, class Signer), which is not to be had here.
' Sign writes a real enveloped XML signature of the document: RSA-SHA1 with the private key of the
' .p12 certificate, the certificate in KeyInfo, and the reference on the element whose id is
' "comprobante".
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml

Namespace SRI

    Public Class Signer

        Public Sub Sign(inputPath As String, outputPath As String, p12Path As String, password As String)
            Dim documento As New XmlDocument With {.PreserveWhitespace = True}
            documento.Load(inputPath)
            Dim certificado As New X509Certificate2(p12Path, password, X509KeyStorageFlags.Exportable)

            Dim firmado As New SignedXml(documento) With {.SigningKey = certificado.PrivateKey}
            firmado.SignedInfo.SignatureMethod = SignedXml.XmlDsigRSASHA1Url
            Dim referencia As New Reference("#comprobante") With {.DigestMethod = SignedXml.XmlDsigSHA1Url}
            referencia.AddTransform(New XmlDsigEnvelopedSignatureTransform())
            firmado.AddReference(referencia)
            Dim clave As New KeyInfo()
            clave.AddClause(New KeyInfoX509Data(certificado))
            firmado.KeyInfo = clave
            firmado.ComputeSignature()

            documento.DocumentElement.AppendChild(documento.ImportNode(firmado.GetXml(), True))
            documento.Save(outputPath)
        End Sub

    End Class

End Namespace
