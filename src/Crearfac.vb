Imports System.Math
Imports System.Xml.XPath
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Crearfac
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so the form's own handles are released even if
        ' disposing the component container throws.
        Try
            ' components stays Nothing when the designer created no container-based components
            ' such as timers or tooltips, so the check is needed before disposing it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label36 As Label
    Friend WithEvents IconButton7 As FontAwesome.Sharp.IconButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents IconPictureBox1 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox2 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox3 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox4 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents IconButton4 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconPictureBox5 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label26 As Label
    Friend WithEvents mensajerepetido As Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Field initializers run at the start of New, before InitializeComponent, so these objects
    ''' already exist when the designer code and any handlers fired during setup run.
    ''' </summary>
    Dim conexion As New Conexion
    ''' <summary>
    ''' A second, separate Conexion instance; each field holds its own object rather than sharing
    ''' one.
    ''' </summary>
    Dim conexion2 As New Conexion
    ''' <summary>
    ''' One instance per receipt width or page size, each created with the form whether or not that
    ''' size is ever printed.
    ''' </summary>
    Dim pdfcon As New PDF58mm
    Dim pdfcon80 As New PDF80mm
    Dim pdfA4 As New PDFA4
    Dim formulario As New Formularios
    ''' <summary>
    ''' Starts empty; it only offers suggestions once entries are added and it is assigned to a text
    ''' box.
    ''' </summary>
    Dim DataCollection As New AutoCompleteStringCollection
    Dim verifica As New Verificaciruc
    ''' <summary>
    ''' Starts as Nothing; code reading it must handle that until it is assigned.
    ''' </summary>
    Private Idempresac As String

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
