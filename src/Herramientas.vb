' Declares part of a Windows Forms form. The constructor first builds the designer-created
' controls, then creates one Conexion_empresa and one Conexion instance and keeps them in private
' fields for the class. The remaining declarations are WithEvents control references and private
' String fields.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Domain
Imports Ionic.Utils.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Herramientas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent runs first, so the designer controls exist before the two helper objects
    ''' are created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Each form instance gets its own new Conexion_empresa and Conexion objects, stored in
        ' conexion_empres and conexion.
        conexion_empres = New Conexion_empresa
        conexion = New Conexion
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach to these controls' events. Assigning a
    ''' different control to one of these fields moves those handlers from the old control to the
    ''' new one.
    ''' </summary>
    Friend WithEvents Label31 As Label
    Friend WithEvents MetroTextBox10 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents MetroTextBox11 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents MetroTextBox12 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents MetroTextBox13 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents MetroTextBox14 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents IconPictureBox3 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox4 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconButton7 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents MetroTextBox15 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents Label45 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents btngenerabak As FontAwesome.Sharp.IconButton
    Friend WithEvents btncargabak As FontAwesome.Sharp.IconButton
    Friend WithEvents btneliminabase As FontAwesome.Sharp.IconButton
    Friend WithEvents btnmodificaempresa As FontAwesome.Sharp.IconButton
    Friend WithEvents btnagregaempresa As FontAwesome.Sharp.IconButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents estadoempresa As Label
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents LBLrespaldo As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents lblservercopi As Label

    ''' <summary>
    ''' Both connection fields are Nothing until the constructor assigns them, and the constructor
    ''' assigns each of them once.
    ''' </summary>
    Dim conexion_empres As Conexion_empresa
    Dim conexion As Conexion
    ''' <summary>
    ''' Like any String field, these start as Nothing until the class assigns them, so code that
    ''' reads them must allow for Nothing.
    ''' </summary>
    Dim precio_factura As String
    Dim eniar_correo As String

    Dim envio_sri As String
    Dim impre_fac As String
    Dim impre_fac_load As String
    Dim visual_fac As String
    Dim visual_fac_load As String
    Dim producto_iva As String
    Dim mostrar_precio As String
    Dim mostrar_com_ven As String
    Dim empresa_parametro As String
    Dim acceso_parametro As String
    Dim producto_iva_crea As String
    Dim sucursalgenera As String

    ''' <summary>
    ''' These two identifiers also start as Nothing until they are assigned.
    ''' </summary>
    Dim EmpresaId As String
    Dim EmpresaId_global As String

End Class
