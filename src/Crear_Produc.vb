Imports MetroFramework
Imports System.Drawing.Text
Imports Domain

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Crear_Produc
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new object to one of
    ''' these fields moves its handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    ''' <summary>
    ''' MetroTextBox1 to MetroTextBox6 are the six Panel1 fields on the Producto tab, in number
    ''' order from Código down to Detalles, and MetroTextBox7 to MetroTextBox13 fill Panel2 in the
    ''' same way, from Costo down to Fabricación.
    ''' </summary>
    Friend WithEvents MetroTextBox1 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents MetroTextBox2 As MetroFramework.Controls.MetroTextBox
    ''' <summary>
    ''' PictureBox1 starts with a project resource image and uses Zoom mode, so any image placed in
    ''' it is scaled to fit the 200 by 200 box while keeping its aspect ratio.
    ''' </summary>
    Friend WithEvents PictureBox1 As PictureBox
    ''' <summary>
    ''' IconButton1 and IconButton2 sit to the right of PictureBox1 inside Panel4, labelled to load
    ''' and to remove the image.
    ''' </summary>
    Friend WithEvents IconButton1 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton2 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label3 As Label
    Friend WithEvents MetroTextBox3 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents MetroTextBox4 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents MetroTextBox5 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents MetroTextBox6 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents MetroTextBox7 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents MetroTextBox8 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    ''' <summary>
    ''' IconButton3 to IconButton9 and IconButton11 make two rows of four buttons at the bottom of
    ''' the Opciones tab, at y 350 and y 394; the numbering skips IconButton10.
    ''' </summary>
    Friend WithEvents IconButton3 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton4 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label19 As Label
    ''' <summary>
    ''' MetroTextBox14 to MetroTextBox19 are the six extra-data fields on the Opciones tab, each one
    ''' 35 pixels below the one before it.
    ''' </summary>
    Friend WithEvents MetroTextBox9 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents MetroTextBox10 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents MetroTextBox11 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents MetroTextBox12 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents MetroTextBox13 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents MetroTextBox14 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents IconButton5 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton6 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton7 As FontAwesome.Sharp.IconButton
    ''' <summary>
    ''' CheckBox1 to CheckBox7 form one column at x 450 on the Opciones tab, 28 pixels apart, beside
    ''' the extra-data fields.
    ''' </summary>
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents Label24 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents IconButton8 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton9 As FontAwesome.Sharp.IconButton
    ''' <summary>
    ''' Label25 to Label39 start with empty text and form a grid of five rows and three columns, at
    ''' x 10, 290 and 570 with rows 22 pixels apart, so they show nothing until code sets their
    ''' Text.
    ''' </summary>
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents MetroTextBox15 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents MetroTextBox16 As MetroFramework.Controls.MetroTextBox
    ''' <summary>
    ''' All five combos use DropDownList style, so the user can only pick one of the items loaded in
    ''' Load and cannot type a value that is not in the list.
    ''' </summary>
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents MetroTextBox17 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents MetroTextBox18 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents MetroTextBox19 As MetroFramework.Controls.MetroTextBox
    ''' <summary>
    ''' Panel1 to Panel4 tile the Producto tab in two columns; because that tab has AutoScroll on,
    ''' scroll bars appear when the tab becomes smaller than the panels.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    ''' <summary>
    ''' TabControl1 has its Location fixed at 10,10, and only the Resize handler changes its Size
    ''' after the form is built.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents IconButton11 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label39 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label

    ''' <summary>
    ''' Field initializers run inside New before InitializeComponent, so these objects exist before
    ''' any control event can fire.
    ''' </summary>
    Dim conexion As New Conexion
    ''' <summary>
    ''' Each form instance builds its own second Conexion, separate from the one above, so the two
    ''' do not share state.
    ''' </summary>
    Dim conexion2 As New Conexion
    Dim formulario As New Formularios
    ''' <summary>
    ''' Starts empty; a text box only suggests these strings once entries are added and it uses this
    ''' collection as its AutoCompleteCustomSource with AutoCompleteSource set to CustomSource.
    ''' </summary>
    Dim DataCollection As New AutoCompleteStringCollection()

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetroTextBox1 = New MetroFramework.Controls.MetroTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MetroTextBox2 = New MetroFramework.Controls.MetroTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MetroTextBox3 = New MetroFramework.Controls.MetroTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MetroTextBox4 = New MetroFramework.Controls.MetroTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MetroTextBox5 = New MetroFramework.Controls.MetroTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MetroTextBox6 = New MetroFramework.Controls.MetroTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MetroTextBox7 = New MetroFramework.Controls.MetroTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MetroTextBox8 = New MetroFramework.Controls.MetroTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MetroTextBox9 = New MetroFramework.Controls.MetroTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MetroTextBox10 = New MetroFramework.Controls.MetroTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MetroTextBox11 = New MetroFramework.Controls.MetroTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MetroTextBox12 = New MetroFramework.Controls.MetroTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MetroTextBox13 = New MetroFramework.Controls.MetroTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.MetroTextBox14 = New MetroFramework.Controls.MetroTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MetroTextBox15 = New MetroFramework.Controls.MetroTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.MetroTextBox16 = New MetroFramework.Controls.MetroTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.MetroTextBox17 = New MetroFramework.Controls.MetroTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.MetroTextBox18 = New MetroFramework.Controls.MetroTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.MetroTextBox19 = New MetroFramework.Controls.MetroTextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.IconButton3 = New FontAwesome.Sharp.IconButton()
        Me.IconButton4 = New FontAwesome.Sharp.IconButton()
        Me.IconButton5 = New FontAwesome.Sharp.IconButton()
        Me.IconButton6 = New FontAwesome.Sharp.IconButton()
        Me.IconButton7 = New FontAwesome.Sharp.IconButton()
        Me.IconButton8 = New FontAwesome.Sharp.IconButton()
        Me.IconButton9 = New FontAwesome.Sharp.IconButton()
        Me.IconButton11 = New FontAwesome.Sharp.IconButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.IconButton1 = New FontAwesome.Sharp.IconButton()
        Me.IconButton2 = New FontAwesome.Sharp.IconButton()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(10, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(880, 560)
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.Panel2, Me.Panel3, Me.Panel4})
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Producto"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.MetroTextBox1, Me.Label2, Me.MetroTextBox2, Me.Label3, Me.MetroTextBox3, Me.Label4, Me.MetroTextBox4, Me.Label5, Me.MetroTextBox5, Me.Label6, Me.MetroTextBox6})
        Me.Panel1.Location = New System.Drawing.Point(5, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 230)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código:"
        '
        'MetroTextBox1
        '
        Me.MetroTextBox1.Location = New System.Drawing.Point(140, 8)
        Me.MetroTextBox1.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox1.Name = "MetroTextBox1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Descripción:"
        '
        'MetroTextBox2
        '
        Me.MetroTextBox2.Location = New System.Drawing.Point(140, 43)
        Me.MetroTextBox2.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox2.Name = "MetroTextBox2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Código fabricante:"
        '
        'MetroTextBox3
        '
        Me.MetroTextBox3.Location = New System.Drawing.Point(140, 78)
        Me.MetroTextBox3.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox3.Name = "MetroTextBox3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Código proveedor:"
        '
        'MetroTextBox4
        '
        Me.MetroTextBox4.Location = New System.Drawing.Point(140, 113)
        Me.MetroTextBox4.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox4.Name = "MetroTextBox4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Ubicación:"
        '
        'MetroTextBox5
        '
        Me.MetroTextBox5.Location = New System.Drawing.Point(140, 148)
        Me.MetroTextBox5.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox5.Name = "MetroTextBox5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Detalles:"
        '
        'MetroTextBox6
        '
        Me.MetroTextBox6.Location = New System.Drawing.Point(140, 183)
        Me.MetroTextBox6.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox6.Name = "MetroTextBox6"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.MetroTextBox7, Me.Label8, Me.MetroTextBox8, Me.Label9, Me.MetroTextBox9, Me.Label10, Me.MetroTextBox10, Me.Label11, Me.MetroTextBox11, Me.Label12, Me.MetroTextBox12, Me.Label13, Me.MetroTextBox13})
        Me.Panel2.Location = New System.Drawing.Point(430, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 260)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Costo:"
        '
        'MetroTextBox7
        '
        Me.MetroTextBox7.Location = New System.Drawing.Point(140, 8)
        Me.MetroTextBox7.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox7.Name = "MetroTextBox7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Precio 1:"
        '
        'MetroTextBox8
        '
        Me.MetroTextBox8.Location = New System.Drawing.Point(140, 43)
        Me.MetroTextBox8.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox8.Name = "MetroTextBox8"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Precio 2:"
        '
        'MetroTextBox9
        '
        Me.MetroTextBox9.Location = New System.Drawing.Point(140, 78)
        Me.MetroTextBox9.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox9.Name = "MetroTextBox9"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Precio 3:"
        '
        'MetroTextBox10
        '
        Me.MetroTextBox10.Location = New System.Drawing.Point(140, 113)
        Me.MetroTextBox10.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox10.Name = "MetroTextBox10"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Cantidad:"
        '
        'MetroTextBox11
        '
        Me.MetroTextBox11.Location = New System.Drawing.Point(140, 148)
        Me.MetroTextBox11.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox11.Name = "MetroTextBox11"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 187)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "IVA:"
        '
        'MetroTextBox12
        '
        Me.MetroTextBox12.Location = New System.Drawing.Point(140, 183)
        Me.MetroTextBox12.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox12.Name = "MetroTextBox12"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 222)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Fabricación:"
        '
        'MetroTextBox13
        '
        Me.MetroTextBox13.Location = New System.Drawing.Point(140, 218)
        Me.MetroTextBox13.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox13.Name = "MetroTextBox13"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label14, Me.ComboBox1, Me.Label15, Me.ComboBox2, Me.Label16, Me.ComboBox3, Me.Label17, Me.ComboBox4, Me.Label18, Me.ComboBox5})
        Me.Panel3.Location = New System.Drawing.Point(5, 240)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 190)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Categoría:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(140, 8)
        Me.ComboBox1.Size = New System.Drawing.Size(260, 23)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Subcategoría:"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(140, 43)
        Me.ComboBox2.Size = New System.Drawing.Size(260, 23)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Bodega:"
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(140, 78)
        Me.ComboBox3.Size = New System.Drawing.Size(260, 23)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 117)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Unidad de compra:"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(140, 113)
        Me.ComboBox4.Size = New System.Drawing.Size(260, 23)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 152)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Unidad de venta:"
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(140, 148)
        Me.ComboBox5.Size = New System.Drawing.Size(260, 23)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.IconButton1, Me.IconButton2})
        Me.Panel4.Location = New System.Drawing.Point(430, 270)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(420, 250)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Image = Global.PridaVik.My.Resources.Resources.NO_disponible_43_7
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'IconButton1
        '
        Me.IconButton1.Location = New System.Drawing.Point(230, 10)
        Me.IconButton1.Size = New System.Drawing.Size(170, 34)
        Me.IconButton1.Name = "IconButton1"
        Me.IconButton1.Text = "Cargar imagen"
        '
        'IconButton2
        '
        Me.IconButton2.Location = New System.Drawing.Point(230, 54)
        Me.IconButton2.Size = New System.Drawing.Size(170, 34)
        Me.IconButton2.Name = "IconButton2"
        Me.IconButton2.Text = "Quitar imagen"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label19, Me.MetroTextBox14, Me.Label20, Me.MetroTextBox15, Me.Label21, Me.MetroTextBox16, Me.Label22, Me.MetroTextBox17, Me.Label23, Me.MetroTextBox18, Me.Label24, Me.MetroTextBox19, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.CheckBox4, Me.CheckBox5, Me.CheckBox6, Me.CheckBox7, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.Label37, Me.Label38, Me.Label39, Me.IconButton3, Me.IconButton4, Me.IconButton5, Me.IconButton6, Me.IconButton7, Me.IconButton8, Me.IconButton9, Me.IconButton11})
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Opciones"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Dato adicional 1:"
        '
        'MetroTextBox14
        '
        Me.MetroTextBox14.Location = New System.Drawing.Point(150, 10)
        Me.MetroTextBox14.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox14.Name = "MetroTextBox14"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Dato adicional 2:"
        '
        'MetroTextBox15
        '
        Me.MetroTextBox15.Location = New System.Drawing.Point(150, 45)
        Me.MetroTextBox15.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox15.Name = "MetroTextBox15"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Dato adicional 3:"
        '
        'MetroTextBox16
        '
        Me.MetroTextBox16.Location = New System.Drawing.Point(150, 80)
        Me.MetroTextBox16.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox16.Name = "MetroTextBox16"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 119)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Dato adicional 4:"
        '
        'MetroTextBox17
        '
        Me.MetroTextBox17.Location = New System.Drawing.Point(150, 115)
        Me.MetroTextBox17.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox17.Name = "MetroTextBox17"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 154)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Dato adicional 5:"
        '
        'MetroTextBox18
        '
        Me.MetroTextBox18.Location = New System.Drawing.Point(150, 150)
        Me.MetroTextBox18.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox18.Name = "MetroTextBox18"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 189)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Dato adicional 6:"
        '
        'MetroTextBox19
        '
        Me.MetroTextBox19.Location = New System.Drawing.Point(150, 185)
        Me.MetroTextBox19.Size = New System.Drawing.Size(260, 23)
        Me.MetroTextBox19.Name = "MetroTextBox19"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(450, 10)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Opción 1"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(450, 38)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Opción 2"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(450, 66)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "Opción 3"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(450, 94)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "Opción 4"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(450, 122)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "Opción 5"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(450, 150)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "Opción 6"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(450, 178)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "Opción 7"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 230)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(290, 230)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = ""
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(570, 230)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = ""
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 252)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = ""
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(290, 252)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = ""
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(570, 252)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = ""
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 274)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = ""
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(290, 274)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = ""
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(570, 274)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = ""
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 296)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = ""
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(290, 296)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = ""
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(570, 296)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = ""
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(10, 318)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = ""
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(290, 318)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = ""
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(570, 318)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = ""
        '
        'IconButton3
        '
        Me.IconButton3.Location = New System.Drawing.Point(10, 350)
        Me.IconButton3.Size = New System.Drawing.Size(150, 34)
        Me.IconButton3.Name = "IconButton3"
        Me.IconButton3.Text = "Guardar"
        '
        'IconButton4
        '
        Me.IconButton4.Location = New System.Drawing.Point(170, 350)
        Me.IconButton4.Size = New System.Drawing.Size(150, 34)
        Me.IconButton4.Name = "IconButton4"
        Me.IconButton4.Text = "Cancelar"
        '
        'IconButton5
        '
        Me.IconButton5.Location = New System.Drawing.Point(330, 350)
        Me.IconButton5.Size = New System.Drawing.Size(150, 34)
        Me.IconButton5.Name = "IconButton5"
        Me.IconButton5.Text = "Nuevo"
        '
        'IconButton6
        '
        Me.IconButton6.Location = New System.Drawing.Point(490, 350)
        Me.IconButton6.Size = New System.Drawing.Size(150, 34)
        Me.IconButton6.Name = "IconButton6"
        Me.IconButton6.Text = "Editar"
        '
        'IconButton7
        '
        Me.IconButton7.Location = New System.Drawing.Point(10, 394)
        Me.IconButton7.Size = New System.Drawing.Size(150, 34)
        Me.IconButton7.Name = "IconButton7"
        Me.IconButton7.Text = "Eliminar"
        '
        'IconButton8
        '
        Me.IconButton8.Location = New System.Drawing.Point(170, 394)
        Me.IconButton8.Size = New System.Drawing.Size(150, 34)
        Me.IconButton8.Name = "IconButton8"
        Me.IconButton8.Text = "Anterior"
        '
        'IconButton9
        '
        Me.IconButton9.Location = New System.Drawing.Point(330, 394)
        Me.IconButton9.Size = New System.Drawing.Size(150, 34)
        Me.IconButton9.Name = "IconButton9"
        Me.IconButton9.Text = "Siguiente"
        '
        'IconButton11
        '
        Me.IconButton11.Location = New System.Drawing.Point(490, 394)
        Me.IconButton11.Size = New System.Drawing.Size(150, 34)
        Me.IconButton11.Name = "IconButton11"
        Me.IconButton11.Text = "Cerrar"
        '
        'Crear_Produc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 580)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Crear_Produc"
        Me.Text = "Producto"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, since until then every
    ''' WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>Fills the lookups that a product refers to.</summary>
    Private Sub Crear_Produc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each call passes a query, the combo to fill and the column to show; the combos follow
        ' the label order in Panel3, which is category, subcategory, warehouse, purchase unit and
        ' sale unit.
        conexion.consultacombo("SELECT Descripcion_categ FROM categoria_producto", ComboBox1, "Descripcion_categ")
        conexion.consultacombo("SELECT descripcion_sub_categ FROM sub_categoria_producto", ComboBox2, "descripcion_sub_categ")
        conexion.consultacombo("SELECT Nombre_bodega FROM bodega", ComboBox3, "Nombre_bodega")
        ' ComboBox4 and ComboBox5 receive the same query, so purchase and sale units are chosen
        ' from the same list, but each combo gets its own call and keeps its own selection.
        conexion.consultacombo("SELECT detalle_comp_vent FROM comp_ven_producto", ComboBox4, "detalle_comp_vent")
        conexion.consultacombo("SELECT detalle_comp_vent FROM comp_ven_producto", ComboBox5, "detalle_comp_vent")
    End Sub

    ''' <summary>The tabs take the whole form, so every field stays reachable.</summary>
    Private Sub Crear_Produc_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' The 20 pixels taken away give a 10 pixel margin on each side to match the Location of
        ' 10,10, so the default client size of 900 by 580 gives 880 by 560. Math.Max keeps each
        ' side at 100 or more, so a minimized form, whose ClientSize becomes 0 by 0, gives 100 by
        ' 100 and never a negative size.
        TabControl1.Size = New Size(Math.Max(ClientSize.Width - 20, 100), Math.Max(ClientSize.Height - 20, 100))
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when called from the finalizer, where other managed objects must
            ' not be touched; components stays Nothing when the designer added no component that
            ' needs it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its window handle even if disposing a
            ' component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
