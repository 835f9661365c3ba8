Imports System.Net
Imports Domain

''' <summary>
''' The main window. Sesion fills the company's RUC, name and branch and shows it; closing it logs
''' out, because Sesion shows the login again when it closes.
''' </summary>
Public Class Form1

    ''' <summary>Set while the form in the content area has unsaved changes (Formularios asks first).</summary>
    Public IsModified As Boolean

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = UserModel.UsuarioNombre
        Label4.Text = UserModel.UsuarioId
        Label11.Text = My.Computer.Name
        ivalbl.Text = CStr(CDbl(Sesion.ivaempresa) / 100)
        lblivasubido.Text = CStr(1 + CDbl(Sesion.ivaempresa) / 100)
        leerserial()
        internetco()
        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub

    ''' <summary>Label12 holds the company's SERIAL.clave_gen: "ok" or "DEMO".</summary>
    Private Sub leerserial()
        Dim conexion As New Conexion
        If conexion.consultatext("SELECT TOP 1 clave_gen FROM SERIAL ORDER BY id_serial") Then
            Label12.Text = conexion.dr.Item("clave_gen").ToString()
        End If
        conexion.conexion.Close()
    End Sub

    ''' <summary>Checks that the SRI reception service in the program's settings answers.</summary>
    Public Sub internetco()
        Try
            Dim req = DirectCast(WebRequest.Create(My.Settings.SriRecepcion), HttpWebRequest)
            req.Timeout = 5000
            req.GetResponse().Close()
            Label18.Text = "Computadora conectada."
        Catch ex As Exception
            Label18.Text = "Computadora no conectada."
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        internetco()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        leerserial()
    End Sub

    Private Sub CerrarSesionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CerrarSesionToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
