<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CerrarSesionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaDebitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaCreditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaVentaAFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BodegasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CantidadProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusquedasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarReporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReimprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatalogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelDatos = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.PanelContenido = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ivalbl = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblivasubido = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelDatos.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocumentosToolStripMenuItem, Me.ClientesToolStripMenuItem, Me.ProveedoresToolStripMenuItem, Me.InventarioToolStripMenuItem, Me.BusquedasToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.CatalogoToolStripMenuItem, Me.CerrarSesionToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1100, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'CerrarSesionToolStripMenuItem
        '
        Me.CerrarSesionToolStripMenuItem.Name = "CerrarSesionToolStripMenuItem"
        Me.CerrarSesionToolStripMenuItem.Text = "Cerrar sesión"
        '
        'DocumentosToolStripMenuItem
        '
        Me.DocumentosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturaToolStripMenuItem, Me.NotaVentaToolStripMenuItem, Me.CompraToolStripMenuItem, Me.NotaDebitoToolStripMenuItem, Me.NotaCreditoToolStripMenuItem, Me.NotaVentaAFacturaToolStripMenuItem, Me.ReimprimirToolStripMenuItem})
        Me.DocumentosToolStripMenuItem.Name = "DocumentosToolStripMenuItem"
        Me.DocumentosToolStripMenuItem.Text = "Documentos"
        '
        'FacturaToolStripMenuItem
        '
        Me.FacturaToolStripMenuItem.Name = "FacturaToolStripMenuItem"
        Me.FacturaToolStripMenuItem.Text = "Factura"
        '
        'NotaVentaToolStripMenuItem
        '
        Me.NotaVentaToolStripMenuItem.Name = "NotaVentaToolStripMenuItem"
        Me.NotaVentaToolStripMenuItem.Text = "Nota de venta"
        '
        'CompraToolStripMenuItem
        '
        Me.CompraToolStripMenuItem.Name = "CompraToolStripMenuItem"
        Me.CompraToolStripMenuItem.Text = "Compra"
        '
        'NotaDebitoToolStripMenuItem
        '
        Me.NotaDebitoToolStripMenuItem.Name = "NotaDebitoToolStripMenuItem"
        Me.NotaDebitoToolStripMenuItem.Text = "Nota de débito"
        '
        'NotaCreditoToolStripMenuItem
        '
        Me.NotaCreditoToolStripMenuItem.Name = "NotaCreditoToolStripMenuItem"
        Me.NotaCreditoToolStripMenuItem.Text = "Nota de crédito"
        '
        'NotaVentaAFacturaToolStripMenuItem
        '
        Me.NotaVentaAFacturaToolStripMenuItem.Name = "NotaVentaAFacturaToolStripMenuItem"
        Me.NotaVentaAFacturaToolStripMenuItem.Text = "Nota de venta a factura..."
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Text = "Clientes"
        '
        'ProveedoresToolStripMenuItem
        '
        Me.ProveedoresToolStripMenuItem.Name = "ProveedoresToolStripMenuItem"
        Me.ProveedoresToolStripMenuItem.Text = "Proveedores"
        '
        'InventarioToolStripMenuItem
        '
        Me.InventarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BodegasToolStripMenuItem, Me.UnidadesToolStripMenuItem, Me.ProductoToolStripMenuItem, Me.CantidadProductoToolStripMenuItem})
        Me.InventarioToolStripMenuItem.Name = "InventarioToolStripMenuItem"
        Me.InventarioToolStripMenuItem.Text = "Inventario"
        '
        'BodegasToolStripMenuItem
        '
        Me.BodegasToolStripMenuItem.Name = "BodegasToolStripMenuItem"
        Me.BodegasToolStripMenuItem.Text = "Bodegas"
        '
        'UnidadesToolStripMenuItem
        '
        Me.UnidadesToolStripMenuItem.Name = "UnidadesToolStripMenuItem"
        Me.UnidadesToolStripMenuItem.Text = "Unidades"
        '
        'ProductoToolStripMenuItem
        '
        Me.ProductoToolStripMenuItem.Name = "ProductoToolStripMenuItem"
        Me.ProductoToolStripMenuItem.Text = "Producto"
        '
        'CantidadProductoToolStripMenuItem
        '
        Me.CantidadProductoToolStripMenuItem.Name = "CantidadProductoToolStripMenuItem"
        Me.CantidadProductoToolStripMenuItem.Text = "Cantidad de producto..."
        '
        'BusquedasToolStripMenuItem
        '
        Me.BusquedasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarClienteToolStripMenuItem, Me.BuscarReporteToolStripMenuItem})
        Me.BusquedasToolStripMenuItem.Name = "BusquedasToolStripMenuItem"
        Me.BusquedasToolStripMenuItem.Text = "Búsquedas"
        '
        'BuscarClienteToolStripMenuItem
        '
        Me.BuscarClienteToolStripMenuItem.Name = "BuscarClienteToolStripMenuItem"
        Me.BuscarClienteToolStripMenuItem.Text = "Clientes"
        '
        'BuscarReporteToolStripMenuItem
        '
        Me.BuscarReporteToolStripMenuItem.Name = "BuscarReporteToolStripMenuItem"
        Me.BuscarReporteToolStripMenuItem.Text = "Reportes"
        '
        'ReimprimirToolStripMenuItem
        '
        Me.ReimprimirToolStripMenuItem.Name = "ReimprimirToolStripMenuItem"
        Me.ReimprimirToolStripMenuItem.Text = "Reimprimir..."
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Text = "Herramientas"
        '
        'CatalogoToolStripMenuItem
        '
        Me.CatalogoToolStripMenuItem.Name = "CatalogoToolStripMenuItem"
        Me.CatalogoToolStripMenuItem.Text = "Catálogo"
        '
        'PanelDatos
        '
        Me.PanelDatos.BackColor = System.Drawing.Color.SeaShell
        Me.PanelDatos.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelDatos.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.Label1, Me.Label3, Me.Label4, Me.Label7, Me.Label5, Me.Label8, Me.Label6, Me.Label9, Me.Label17, Me.Label10, Me.Label11, Me.Label13, Me.Label12, Me.Label14, Me.ivalbl, Me.Label15, Me.lblivasubido, Me.Label16, Me.Label18, Me.GroupBox1, Me.GroupBox2, Me.RadioButton4})
        Me.PanelDatos.Location = New System.Drawing.Point(0, 24)
        Me.PanelDatos.Name = "PanelDatos"
        Me.PanelDatos.Size = New System.Drawing.Size(190, 676)
        Me.PanelDatos.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Usuario:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Size = New System.Drawing.Size(176, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Id usuario:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 57)
        Me.Label4.Size = New System.Drawing.Size(176, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(8, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "RUC:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 91)
        Me.Label5.Size = New System.Drawing.Size(176, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(8, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Empresa:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 125)
        Me.Label6.Size = New System.Drawing.Size(176, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(8, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Sucursal:"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 159)
        Me.Label17.Size = New System.Drawing.Size(176, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(8, 178)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Equipo:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 193)
        Me.Label11.Size = New System.Drawing.Size(176, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(8, 212)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Licencia:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 227)
        Me.Label12.Size = New System.Drawing.Size(176, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(8, 246)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "IVA:"
        '
        'ivalbl
        '
        Me.ivalbl.Location = New System.Drawing.Point(8, 261)
        Me.ivalbl.Size = New System.Drawing.Size(176, 15)
        Me.ivalbl.Name = "ivalbl"
        Me.ivalbl.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(8, 280)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "1 + IVA:"
        '
        'lblivasubido
        '
        Me.lblivasubido.Location = New System.Drawing.Point(8, 295)
        Me.lblivasubido.Size = New System.Drawing.Size(176, 15)
        Me.lblivasubido.Name = "lblivasubido"
        Me.lblivasubido.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(8, 314)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "SRI:"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 329)
        Me.Label18.Size = New System.Drawing.Size(176, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton5, Me.RadioButton2, Me.RadioButton6, Me.RadioButton8, Me.RadioButton9, Me.RadioButton10})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 352)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 152)
        Me.GroupBox1.Text = "Documento"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Text = "Factura"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "Nota de venta"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(8, 62)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Text = "Compra"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(8, 84)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Text = "Nota de débito"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(8, 106)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Text = "Nota de crédito"
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(8, 128)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Text = "Nota de venta a factura"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton3, Me.RadioButton7})
        Me.GroupBox2.Location = New System.Drawing.Point(8, 510)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 64)
        Me.GroupBox2.Text = "Ficha"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Text = "Cliente"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Text = "Proveedor"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoCheck = False
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(16, 580)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Text = "Panel de proveedores"
        '
        'PanelContenido
        '
        Me.PanelContenido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContenido.Location = New System.Drawing.Point(190, 24)
        Me.PanelContenido.Name = "PanelContenido"
        Me.PanelContenido.Size = New System.Drawing.Size(910, 676)
        Me.PanelContenido.TabIndex = 2
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'Timer2
        '
        Me.Timer2.Interval = 60000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 700)
        Me.Controls.Add(Me.PanelContenido)
        Me.Controls.Add(Me.PanelDatos)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PridaVik"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelDatos.ResumeLayout(False)
        Me.PanelDatos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents CerrarSesionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DocumentosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FacturaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NotaVentaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NotaDebitoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NotaCreditoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NotaVentaAFacturaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProveedoresToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InventarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BodegasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnidadesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProductoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CantidadProductoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BusquedasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BuscarClienteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BuscarReporteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReimprimirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HerramientasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CatalogoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelDatos As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents PanelContenido As Panel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Timer2 As Timer
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents ivalbl As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lblivasubido As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents RadioButton9 As RadioButton
    Friend WithEvents RadioButton10 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
End Class
