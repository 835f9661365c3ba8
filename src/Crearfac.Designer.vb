Partial Class Crearfac
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.IconButton1 = New FontAwesome.Sharp.IconButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MetroComboBox1 = New MetroFramework.Controls.MetroComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.MetroTextBox1 = New MetroFramework.Controls.MetroTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.MetroComboBox2 = New MetroFramework.Controls.MetroComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.MetroComboBox3 = New MetroFramework.Controls.MetroComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.IconPictureBox1 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox2 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox3 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox4 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox5 = New FontAwesome.Sharp.IconPictureBox()
        Me.DataGridView1 = New Rejilla()
        Me.IconButton5 = New FontAwesome.Sharp.IconButton()
        Me.IconButton3 = New FontAwesome.Sharp.IconButton()
        Me.IconButton7 = New FontAwesome.Sharp.IconButton()
        Me.IconButton2 = New FontAwesome.Sharp.IconButton()
        Me.IconButton4 = New FontAwesome.Sharp.IconButton()
        Me.mensajerepetido = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Eliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(700, 12)
        Me.Label15.Text = "N°:"
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(740, 12)
        Me.Label16.Text = "001-001-000000001"
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Name = "Label16"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 12)
        Me.Label13.Text = "Documento"
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Name = "Label13"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 50)
        Me.Label1.Text = "CI / RUC:"
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(110, 47)
        Me.TextBox1.Size = New System.Drawing.Size(150, 20)
        Me.TextBox1.Name = "TextBox1"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(265, 49)
        Me.CheckBox4.Text = "No validar"
        Me.CheckBox4.Name = "CheckBox4"
        '
        'IconButton1
        '
        Me.IconButton1.Location = New System.Drawing.Point(355, 44)
        Me.IconButton1.Size = New System.Drawing.Size(170, 26)
        Me.IconButton1.Text = "Buscar o Crear Cliente"
        Me.IconButton1.IconChar = FontAwesome.Sharp.IconChar.UserPlus
        Me.IconButton1.Name = "IconButton1"
        Me.IconButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 80)
        Me.Label2.Text = "Nombre:"
        Me.Label2.Name = "Label2"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(110, 77)
        Me.TextBox2.Size = New System.Drawing.Size(415, 20)
        Me.TextBox2.Name = "TextBox2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 110)
        Me.Label3.Text = "Teléfono:"
        Me.Label3.Name = "Label3"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(110, 107)
        Me.TextBox3.Size = New System.Drawing.Size(150, 20)
        Me.TextBox3.Name = "TextBox3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 140)
        Me.Label4.Text = "Dirección:"
        Me.Label4.Name = "Label4"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(110, 137)
        Me.TextBox4.Size = New System.Drawing.Size(415, 20)
        Me.TextBox4.Name = "TextBox4"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 170)
        Me.Label28.Text = "Correo:"
        Me.Label28.Name = "Label28"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(110, 167)
        Me.TextBox13.Size = New System.Drawing.Size(415, 20)
        Me.TextBox13.Name = "TextBox13"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(550, 50)
        Me.Label5.Text = "Fecha:"
        Me.Label5.Name = "Label5"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(660, 47)
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(550, 80)
        Me.Label6.Text = "Usuario:"
        Me.Label6.Name = "Label6"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(660, 77)
        Me.TextBox6.Size = New System.Drawing.Size(200, 20)
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Name = "TextBox6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(550, 110)
        Me.Label7.Text = "Forma de pago:"
        Me.Label7.Name = "Label7"
        '
        'MetroComboBox1
        '
        Me.MetroComboBox1.Location = New System.Drawing.Point(660, 107)
        Me.MetroComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.MetroComboBox1.Items.AddRange(New Object() {"Efectivo", "Tarjeta de crédito", "Transferencia", "Cheque"})
        Me.MetroComboBox1.Name = "MetroComboBox1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(550, 140)
        Me.Label30.Text = "Detalle:"
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(550, 156)
        Me.Label31.Text = "(N° de documento)"
        Me.Label31.Visible = False
        Me.Label31.Name = "Label31"
        '
        'MetroTextBox1
        '
        Me.MetroTextBox1.Location = New System.Drawing.Point(660, 137)
        Me.MetroTextBox1.Size = New System.Drawing.Size(200, 23)
        Me.MetroTextBox1.Name = "MetroTextBox1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(845, 50)
        Me.Label19.Text = "Precio:"
        Me.Label19.Name = "Label19"
        '
        'MetroComboBox2
        '
        Me.MetroComboBox2.Location = New System.Drawing.Point(925, 47)
        Me.MetroComboBox2.Size = New System.Drawing.Size(150, 21)
        Me.MetroComboBox2.Items.AddRange(New Object() {"Precio 1", "Precio 2", "Precio 3"})
        Me.MetroComboBox2.Name = "MetroComboBox2"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(845, 80)
        Me.Label27.Text = "Impresión:"
        Me.Label27.Name = "Label27"
        '
        'MetroComboBox3
        '
        Me.MetroComboBox3.Location = New System.Drawing.Point(925, 77)
        Me.MetroComboBox3.Size = New System.Drawing.Size(150, 21)
        Me.MetroComboBox3.Items.AddRange(New Object() {"Punto Venta 58mm", "Punto Venta 80mm", "Hoja A4", "No imprimir"})
        Me.MetroComboBox3.Name = "MetroComboBox3"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(925, 104)
        Me.CheckBox1.Text = "Ver antes de imprimir"
        Me.CheckBox1.Name = "CheckBox1"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(845, 134)
        Me.Label32.Text = "Procesos:"
        Me.Label32.Name = "Label32"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(925, 132)
        Me.CheckBox2.Text = "SRI"
        Me.CheckBox2.Name = "CheckBox2"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(985, 132)
        Me.CheckBox3.Text = "Correo"
        Me.CheckBox3.Name = "CheckBox3"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(845, 158)
        Me.Label35.Text = "Computadora no conectada."
        Me.Label35.Visible = False
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Name = "Label35"
        '
        'IconPictureBox1
        '
        Me.IconPictureBox1.Location = New System.Drawing.Point(1075, 80)
        Me.IconPictureBox1.Size = New System.Drawing.Size(17, 17)
        Me.IconPictureBox1.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox1.IconSize = 17
        Me.IconPictureBox1.Name = "IconPictureBox1"
        '
        'IconPictureBox2
        '
        Me.IconPictureBox2.Location = New System.Drawing.Point(1075, 132)
        Me.IconPictureBox2.Size = New System.Drawing.Size(17, 17)
        Me.IconPictureBox2.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox2.IconSize = 17
        Me.IconPictureBox2.Name = "IconPictureBox2"
        '
        'IconPictureBox3
        '
        Me.IconPictureBox3.Location = New System.Drawing.Point(530, 170)
        Me.IconPictureBox3.Size = New System.Drawing.Size(17, 17)
        Me.IconPictureBox3.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox3.IconSize = 17
        Me.IconPictureBox3.Name = "IconPictureBox3"
        '
        'IconPictureBox4
        '
        Me.IconPictureBox4.Location = New System.Drawing.Point(530, 110)
        Me.IconPictureBox4.Size = New System.Drawing.Size(17, 17)
        Me.IconPictureBox4.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox4.IconSize = 17
        Me.IconPictureBox4.Name = "IconPictureBox4"
        '
        'IconPictureBox5
        '
        Me.IconPictureBox5.Location = New System.Drawing.Point(865, 140)
        Me.IconPictureBox5.Size = New System.Drawing.Size(17, 17)
        Me.IconPictureBox5.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox5.IconSize = 17
        Me.IconPictureBox5.Visible = False
        Me.IconPictureBox5.Name = "IconPictureBox5"
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(10, 200)
        Me.DataGridView1.Size = New System.Drawing.Size(1050, 300)
        Me.DataGridView1.Name = "DataGridView1"
        '
        'IconButton5
        '
        Me.IconButton5.Location = New System.Drawing.Point(10, 510)
        Me.IconButton5.Size = New System.Drawing.Size(150, 34)
        Me.IconButton5.Text = "Buscar producto"
        Me.IconButton5.IconChar = FontAwesome.Sharp.IconChar.None
        Me.IconButton5.Name = "IconButton5"
        Me.IconButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'IconButton3
        '
        Me.IconButton3.Location = New System.Drawing.Point(170, 510)
        Me.IconButton3.Size = New System.Drawing.Size(150, 34)
        Me.IconButton3.Text = "Nuevo documento"
        Me.IconButton3.IconChar = FontAwesome.Sharp.IconChar.File
        Me.IconButton3.Name = "IconButton3"
        Me.IconButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'IconButton7
        '
        Me.IconButton7.Location = New System.Drawing.Point(330, 510)
        Me.IconButton7.Size = New System.Drawing.Size(150, 34)
        Me.IconButton7.Text = "Guardar"
        Me.IconButton7.IconChar = FontAwesome.Sharp.IconChar.Save
        Me.IconButton7.Name = "IconButton7"
        Me.IconButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'IconButton2
        '
        Me.IconButton2.Location = New System.Drawing.Point(490, 510)
        Me.IconButton2.Size = New System.Drawing.Size(150, 34)
        Me.IconButton2.Text = "Adjuntar"
        Me.IconButton2.IconChar = FontAwesome.Sharp.IconChar.None
        Me.IconButton2.Name = "IconButton2"
        Me.IconButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'IconButton4
        '
        Me.IconButton4.Location = New System.Drawing.Point(650, 510)
        Me.IconButton4.Size = New System.Drawing.Size(150, 34)
        Me.IconButton4.Text = "Buscar factura"
        Me.IconButton4.IconChar = FontAwesome.Sharp.IconChar.None
        Me.IconButton4.Visible = False
        Me.IconButton4.Name = "IconButton4"
        Me.IconButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'mensajerepetido
        '
        Me.mensajerepetido.AutoSize = True
        Me.mensajerepetido.Location = New System.Drawing.Point(10, 552)
        Me.mensajerepetido.Text = "Producto repetido en el detalle"
        Me.mensajerepetido.Visible = False
        Me.mensajerepetido.ForeColor = System.Drawing.Color.Red
        Me.mensajerepetido.Name = "mensajerepetido"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 580)
        Me.Label26.Text = "Los totales se calculan al editar el detalle."
        Me.Label26.Name = "Label26"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(845, 510)
        Me.Label9.Text = "Subtotal 0%:"
        Me.Label9.Name = "Label9"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(935, 507)
        Me.TextBox8.Size = New System.Drawing.Size(150, 20)
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Name = "TextBox8"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(845, 534)
        Me.Label10.Text = "Subtotal IVA:"
        Me.Label10.Name = "Label10"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(935, 531)
        Me.TextBox9.Size = New System.Drawing.Size(150, 20)
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Name = "TextBox9"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(845, 558)
        Me.Label20.Text = "Descuento:"
        Me.Label20.Name = "Label20"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(935, 555)
        Me.TextBox12.Size = New System.Drawing.Size(150, 20)
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Name = "TextBox12"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(845, 582)
        Me.Label11.Text = "Subtotal:"
        Me.Label11.Name = "Label11"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(935, 579)
        Me.TextBox10.Size = New System.Drawing.Size(150, 20)
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Name = "TextBox10"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(845, 606)
        Me.Label12.Text = "IVA:"
        Me.Label12.Name = "Label12"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(935, 603)
        Me.TextBox5.Size = New System.Drawing.Size(150, 20)
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Name = "TextBox5"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(845, 630)
        Me.Label17.Text = "TOTAL:"
        Me.Label17.Name = "Label17"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(935, 627)
        Me.TextBox11.Size = New System.Drawing.Size(150, 20)
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Name = "TextBox11"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Text = ""
        Me.Label8.Visible = False
        Me.Label8.Name = "Label8"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Text = ""
        Me.Label14.Visible = False
        Me.Label14.Name = "Label14"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Text = ""
        Me.Label18.Visible = False
        Me.Label18.Name = "Label18"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Text = ""
        Me.Label21.Visible = False
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Text = ""
        Me.Label22.Visible = False
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Text = ""
        Me.Label23.Visible = False
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Text = ""
        Me.Label24.Visible = False
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Text = ""
        Me.Label25.Visible = False
        Me.Label25.Name = "Label25"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Text = ""
        Me.Label29.Visible = False
        Me.Label29.Name = "Label29"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(0, 0)
        Me.TextBox7.Size = New System.Drawing.Size(10, 20)
        Me.TextBox7.Visible = False
        Me.TextBox7.Name = "TextBox7"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Text = "0"
        Me.Label33.Visible = False
        Me.Label33.Name = "Label33"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(0, 0)
        Me.Label34.Text = "0"
        Me.Label34.Visible = False
        Me.Label34.Name = "Label34"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Text = "0"
        Me.Label36.Visible = False
        Me.Label36.Name = "Label36"
        Me.TextBox1.AutoCompleteCustomSource = Me.DataCollection
        Me.TextBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Descuento, Me.TOTAL, Me.IVA, Me.Eliminar})
        '
        'Column1
        '
        Me.Column1.HeaderText = "Codigo"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 120
        '
        'Column2
        '
        Me.Column2.HeaderText = "Descripcion"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 380
        '
        'Column3
        '
        Me.Column3.HeaderText = "Cantidad"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column4
        '
        Me.Column4.HeaderText = "Precio"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 100
        '
        'Descuento
        '
        Me.Descuento.HeaderText = "Descuento"
        Me.Descuento.Name = "Descuento"
        Me.Descuento.Width = 90
        '
        'TOTAL
        '
        Me.TOTAL.HeaderText = "TOTAL"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.Width = 100
        '
        'IVA
        '
        Me.IVA.HeaderText = "IVA"
        Me.IVA.Name = "IVA"
        Me.IVA.Width = 70
        '
        'Eliminar
        '
        Me.Eliminar.HeaderText = "Eliminar"
        Me.Eliminar.Name = "Eliminar"
        Me.Eliminar.Width = 80
        Me.Eliminar.Text = "X"
        Me.Eliminar.UseColumnTextForButtonValue = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 60000
        '
        'Crearfac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1100, 660)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.mensajerepetido)
        Me.Controls.Add(Me.IconButton4)
        Me.Controls.Add(Me.IconButton2)
        Me.Controls.Add(Me.IconButton7)
        Me.Controls.Add(Me.IconButton3)
        Me.Controls.Add(Me.IconButton5)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.IconPictureBox5)
        Me.Controls.Add(Me.IconPictureBox4)
        Me.Controls.Add(Me.IconPictureBox3)
        Me.Controls.Add(Me.IconPictureBox2)
        Me.Controls.Add(Me.IconPictureBox1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.MetroComboBox3)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.MetroComboBox2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.MetroTextBox1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.MetroComboBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.IconButton1)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.ActiveControl = Me.TextBox1
        Me.Name = "Crearfac"
        Me.Text = "Documento"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents IconButton1 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents IconButton3 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents MetroComboBox1 As MetroFramework.Controls.MetroComboBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents IconButton2 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton5 As FontAwesome.Sharp.IconButton
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents MetroComboBox2 As MetroFramework.Controls.MetroComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents MetroComboBox3 As MetroFramework.Controls.MetroComboBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents MetroTextBox1 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Descuento As DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As DataGridViewTextBoxColumn
    Friend WithEvents IVA As DataGridViewTextBoxColumn
    Friend WithEvents Eliminar As DataGridViewButtonColumn
End Class
