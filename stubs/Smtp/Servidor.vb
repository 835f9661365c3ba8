' Stand-in for smtp.gmail.com: a small SMTP server on 127.0.0.1 (port 587 unless told otherwise)
' with STARTTLS and AUTH (PLAIN and LOGIN, any account accepted). It stores every message it
' receives, attachments included, as a .eml file in the folder it is given.
' Usage: mono Smtp.exe <folder> <certificate.pfx> [port]
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Namespace Smtp

    Public Module Servidor

        Private carpeta As String
        Private certificado As X509Certificate2
        Private contador As Integer

        Public Sub Main(args As String())
            carpeta = args(0)
            Directory.CreateDirectory(carpeta)
            certificado = New X509Certificate2(args(1), "")
            Dim puerto = If(args.Length > 2, Integer.Parse(args(2)), 587)
            Dim escucha As New TcpListener(IPAddress.Loopback, puerto)
            escucha.Start()
            Console.WriteLine("SMTP stand-in on 127.0.0.1:" & puerto & ", messages in " & carpeta)
            Do
                Dim cliente = escucha.AcceptTcpClient()
                Dim hilo As New Thread(Sub() Atender(cliente)) With {.IsBackground = True}
                hilo.Start()
            Loop
        End Sub

        Private Sub Atender(cliente As TcpClient)
            Try
                Using cliente
                    Dim flujo As Stream = cliente.GetStream()
                    Dim lector As New StreamReader(flujo, Encoding.ASCII)
                    Dim escritor As New StreamWriter(flujo, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                    Dim cifrado = False
                    escritor.WriteLine("220 smtp.gmail.com ESMTP stand-in")
                    Do
                        Dim linea = lector.ReadLine()
                        If linea Is Nothing Then Exit Do
                        Dim orden = linea.Split(" "c)(0).ToUpperInvariant()
                        Select Case orden
                            Case "EHLO", "HELO"
                                escritor.WriteLine("250-smtp.gmail.com")
                                If Not cifrado Then escritor.WriteLine("250-STARTTLS")
                                escritor.WriteLine("250 AUTH PLAIN LOGIN")
                            Case "STARTTLS"
                                escritor.WriteLine("220 2.0.0 Ready to start TLS")
                                Dim ssl As New SslStream(flujo, False)
                                ssl.AuthenticateAsServer(certificado)
                                flujo = ssl
                                lector = New StreamReader(flujo, Encoding.ASCII)
                                escritor = New StreamWriter(flujo, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                                cifrado = True
                            ' AUTH is answered on a plain connection too, before any STARTTLS,
                            ' whereas Gmail on port 587 refuses it until TLS has been started.
                            Case "AUTH"
                                Dim partes = linea.Split(" "c)
                                If partes(1).ToUpperInvariant() = "LOGIN" Then
                                    If partes.Length < 3 Then
                                        escritor.WriteLine("334 VXNlcm5hbWU6")
                                        lector.ReadLine()
                                    End If
                                    escritor.WriteLine("334 UGFzc3dvcmQ6")
                                    lector.ReadLine()
                                ElseIf partes.Length < 3 Then
                                    escritor.WriteLine("334 ")
                                    lector.ReadLine()
                                End If
                                escritor.WriteLine("235 2.7.0 Accepted")
                            Case "DATA"
                                escritor.WriteLine("354 Go ahead")
                                Dim mensaje As New StringBuilder
                                Do
                                    Dim dato = lector.ReadLine()
                                    If dato Is Nothing OrElse dato = "." Then Exit Do
                                    mensaje.Append(If(dato.StartsWith(".."), dato.Substring(1), dato)).Append(vbCrLf)
                                Loop
                                Dim nombre = Path.Combine(carpeta, DateTime.Now.ToString("yyyyMMddHHmmssfff") & "-" & Interlocked.Increment(contador) & ".eml")
                                File.WriteAllText(nombre, mensaje.ToString(), Encoding.ASCII)
                                escritor.WriteLine("250 2.0.0 OK stored")
                            Case "QUIT"
                                escritor.WriteLine("221 2.0.0 Bye")
                                Exit Do
                            Case Else
                                ' MAIL FROM, RCPT TO, RSET, NOOP and any unknown command all get
                                ' 250 without a check, whereas Gmail checks addresses and rejects
                                ' commands it does not know.
                                escritor.WriteLine("250 2.0.0 OK")
                        End Select
                    Loop
                End Using
            Catch ex As Exception
                Console.WriteLine("SMTP stand-in: " & ex.Message)
            End Try
        End Sub

    End Module

End Namespace
