<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class diseño_factura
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(diseño_factura))
        Me.DataGridView1 = New Rejilla()
        Me.DateTimePicker_fecha = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IconPictureBox1 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox2 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox3 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IconPictureBox4 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox5 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.IconPictureBox6 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.IconPictureBox7 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.IconPictureBox8 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox9 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.IconButton2 = New FontAwesome.Sharp.IconButton()
        Me.IconButton3 = New FontAwesome.Sharp.IconButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.MetroTextBox1 = New MetroFramework.Controls.MetroTextBox()
        Me.IconPictureBox10 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox11 = New FontAwesome.Sharp.IconPictureBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.IconPictureBox12 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.IconPictureBox13 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 213)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 50
        Me.DataGridView1.Size = New System.Drawing.Size(1020, 352)
        Me.DataGridView1.TabIndex = 1
        '
        'DateTimePicker_fecha
        '
        Me.DateTimePicker_fecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_fecha.Location = New System.Drawing.Point(16, 66)
        Me.DateTimePicker_fecha.Name = "DateTimePicker_fecha"
        Me.DateTimePicker_fecha.Size = New System.Drawing.Size(150, 20)
        Me.DateTimePicker_fecha.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 24)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "SELECCION DE CRITERIOS A GENERAR CATAGOLO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "FECHA:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "PRECIOS:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1. PUBLICO", "2. NEGOCIO", "3. COSTO", "4. PUBLICO Y NEGOCIO", "5. TODOS"})
        Me.ComboBox1.Location = New System.Drawing.Point(191, 65)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(158, 21)
        Me.ComboBox1.TabIndex = 14
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"1. SOLO PRODUCTOS CON IMAGEN", "2. SOLO PRODUCTOS SIN IMAGENES", "3. AMBOS"})
        Me.ComboBox2.Location = New System.Drawing.Point(373, 65)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(168, 21)
        Me.ComboBox2.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(370, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "IMAGENES"
        '
        'IconPictureBox1
        '
        Me.IconPictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox1.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox1.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox1.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox1.IconSize = 15
        Me.IconPictureBox1.Location = New System.Drawing.Point(62, 42)
        Me.IconPictureBox1.Name = "IconPictureBox1"
        Me.IconPictureBox1.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox1.TabIndex = 19
        Me.IconPictureBox1.TabStop = False
        '
        'IconPictureBox2
        '
        Me.IconPictureBox2.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox2.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox2.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox2.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox2.IconSize = 15
        Me.IconPictureBox2.Location = New System.Drawing.Point(246, 42)
        Me.IconPictureBox2.Name = "IconPictureBox2"
        Me.IconPictureBox2.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox2.TabIndex = 20
        Me.IconPictureBox2.TabStop = False
        '
        'IconPictureBox3
        '
        Me.IconPictureBox3.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox3.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox3.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox3.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox3.IconSize = 15
        Me.IconPictureBox3.Location = New System.Drawing.Point(439, 42)
        Me.IconPictureBox3.Name = "IconPictureBox3"
        Me.IconPictureBox3.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox3.TabIndex = 21
        Me.IconPictureBox3.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(736, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "AGREGA COLUMNAS AL CATALOGO"
        '
        'IconPictureBox4
        '
        Me.IconPictureBox4.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox4.IconChar = FontAwesome.Sharp.IconChar.Share
        Me.IconPictureBox4.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox4.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox4.IconSize = 26
        Me.IconPictureBox4.Location = New System.Drawing.Point(872, 135)
        Me.IconPictureBox4.Name = "IconPictureBox4"
        Me.IconPictureBox4.Size = New System.Drawing.Size(28, 26)
        Me.IconPictureBox4.TabIndex = 25
        Me.IconPictureBox4.TabStop = False
        '
        'IconPictureBox5
        '
        Me.IconPictureBox5.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox5.IconChar = FontAwesome.Sharp.IconChar.Reply
        Me.IconPictureBox5.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox5.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox5.IconSize = 26
        Me.IconPictureBox5.Location = New System.Drawing.Point(872, 167)
        Me.IconPictureBox5.Name = "IconPictureBox5"
        Me.IconPictureBox5.Size = New System.Drawing.Size(28, 26)
        Me.IconPictureBox5.TabIndex = 26
        Me.IconPictureBox5.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(736, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Parametros Columnas"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(902, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Agregar adicional"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(96, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(219, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "VISUALIZACION PREVIA DE PRODUCTOS"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 115)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(180, 25)
        Me.TextBox1.TabIndex = 30
        '
        'IconPictureBox6
        '
        Me.IconPictureBox6.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox6.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox6.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox6.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox6.IconSize = 15
        Me.IconPictureBox6.Location = New System.Drawing.Point(665, 114)
        Me.IconPictureBox6.Name = "IconPictureBox6"
        Me.IconPictureBox6.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox6.TabIndex = 34
        Me.IconPictureBox6.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(568, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "LOGO"
        '
        'IconPictureBox7
        '
        Me.IconPictureBox7.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox7.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox7.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox7.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox7.IconSize = 15
        Me.IconPictureBox7.Location = New System.Drawing.Point(665, 165)
        Me.IconPictureBox7.Name = "IconPictureBox7"
        Me.IconPictureBox7.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox7.TabIndex = 38
        Me.IconPictureBox7.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(568, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(143, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "NOMBRE DE LA EMPRESA"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "TITULO ADICIONAL"
        '
        'IconPictureBox8
        '
        Me.IconPictureBox8.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox8.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox8.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox8.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox8.IconSize = 15
        Me.IconPictureBox8.Location = New System.Drawing.Point(125, 97)
        Me.IconPictureBox8.Name = "IconPictureBox8"
        Me.IconPictureBox8.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox8.TabIndex = 42
        Me.IconPictureBox8.TabStop = False
        '
        'IconPictureBox9
        '
        Me.IconPictureBox9.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox9.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox9.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox9.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox9.IconSize = 15
        Me.IconPictureBox9.Location = New System.Drawing.Point(297, 96)
        Me.IconPictureBox9.Name = "IconPictureBox9"
        Me.IconPictureBox9.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox9.TabIndex = 47
        Me.IconPictureBox9.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(209, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "PIE DE PAGINA"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(212, 114)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(180, 26)
        Me.TextBox2.TabIndex = 43
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(95, 145)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(223, 52)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "____________________________________" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "____________________________________"
        '
        'IconButton2
        '
        Me.IconButton2.IconChar = FontAwesome.Sharp.IconChar.None
        Me.IconButton2.IconColor = System.Drawing.Color.Black
        Me.IconButton2.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconButton2.Location = New System.Drawing.Point(201, 574)
        Me.IconButton2.Name = "IconButton2"
        Me.IconButton2.Size = New System.Drawing.Size(288, 44)
        Me.IconButton2.TabIndex = 49
        Me.IconButton2.Text = "EXPORTAR A PDF"
        Me.IconButton2.UseVisualStyleBackColor = True
        '
        'IconButton3
        '
        Me.IconButton3.IconChar = FontAwesome.Sharp.IconChar.None
        Me.IconButton3.IconColor = System.Drawing.Color.Black
        Me.IconButton3.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconButton3.Location = New System.Drawing.Point(520, 574)
        Me.IconButton3.Name = "IconButton3"
        Me.IconButton3.Size = New System.Drawing.Size(288, 44)
        Me.IconButton3.TabIndex = 50
        Me.IconButton3.Text = "EXPORTAR A EXCEL"
        Me.IconButton3.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(82, 44)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox1.TabIndex = 51
        Me.CheckBox1.Text = "SI"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(124, 44)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox2.TabIndex = 52
        Me.CheckBox2.Text = "NO"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(307, 44)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox3.TabIndex = 54
        Me.CheckBox3.Text = "NO"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(265, 44)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox4.TabIndex = 53
        Me.CheckBox4.Text = "SI"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(499, 44)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox5.TabIndex = 56
        Me.CheckBox5.Text = "NO"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(457, 44)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox6.TabIndex = 55
        Me.CheckBox6.Text = "SI"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(613, 115)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox7.TabIndex = 58
        Me.CheckBox7.Text = "NO"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(571, 115)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox8.TabIndex = 57
        Me.CheckBox8.Text = "SI"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(613, 168)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox9.TabIndex = 60
        Me.CheckBox9.Text = "NO"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(571, 168)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox10.TabIndex = 59
        Me.CheckBox10.Text = "SI"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"CODIGO", "DESCRIPCION", "PRECIO PUBLICO", "PRECIO MAYORE", "PRECIO SUGERIDO", "PRECIO COSTO", "UBICACION", "IMAGEN", "DETALLE.UNI"})
        Me.ListBox1.Location = New System.Drawing.Point(739, 89)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(120, 108)
        Me.ListBox1.TabIndex = 62
        '
        'MetroTextBox1
        '
        Me.MetroTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        '
        '
        Me.MetroTextBox1.CustomButton.Image = Nothing
        Me.MetroTextBox1.CustomButton.Location = New System.Drawing.Point(65, 1)
        Me.MetroTextBox1.CustomButton.Name = ""
        Me.MetroTextBox1.CustomButton.Size = New System.Drawing.Size(21, 21)
        Me.MetroTextBox1.CustomButton.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroTextBox1.CustomButton.TabIndex = 1
        Me.MetroTextBox1.CustomButton.Theme = MetroFramework.MetroThemeStyle.Light
        Me.MetroTextBox1.CustomButton.UseSelectable = True
        Me.MetroTextBox1.CustomButton.Visible = False
        Me.MetroTextBox1.Lines = New String(-1) {}
        Me.MetroTextBox1.Location = New System.Drawing.Point(912, 88)
        Me.MetroTextBox1.MaxLength = 30
        Me.MetroTextBox1.Name = "MetroTextBox1"
        Me.MetroTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.MetroTextBox1.PromptText = "Añadir Columna"
        Me.MetroTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MetroTextBox1.SelectedText = ""
        Me.MetroTextBox1.SelectionLength = 0
        Me.MetroTextBox1.SelectionStart = 0
        Me.MetroTextBox1.ShortcutsEnabled = True
        Me.MetroTextBox1.Size = New System.Drawing.Size(87, 23)
        Me.MetroTextBox1.TabIndex = 64
        Me.MetroTextBox1.UseSelectable = True
        Me.MetroTextBox1.WaterMark = "Añadir Columna"
        Me.MetroTextBox1.WaterMarkColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.MetroTextBox1.WaterMarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'IconPictureBox10
        '
        Me.IconPictureBox10.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox10.IconChar = FontAwesome.Sharp.IconChar.PlusSquare
        Me.IconPictureBox10.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox10.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox10.IconSize = 23
        Me.IconPictureBox10.Location = New System.Drawing.Point(1005, 88)
        Me.IconPictureBox10.Name = "IconPictureBox10"
        Me.IconPictureBox10.Size = New System.Drawing.Size(27, 23)
        Me.IconPictureBox10.TabIndex = 65
        Me.IconPictureBox10.TabStop = False
        '
        'IconPictureBox11
        '
        Me.IconPictureBox11.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox11.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox11.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox11.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox11.IconSize = 15
        Me.IconPictureBox11.Location = New System.Drawing.Point(878, 94)
        Me.IconPictureBox11.Name = "IconPictureBox11"
        Me.IconPictureBox11.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox11.TabIndex = 66
        Me.IconPictureBox11.TabStop = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(912, 115)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(120, 82)
        Me.ListBox2.TabIndex = 67
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(613, 67)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox11.TabIndex = 72
        Me.CheckBox11.Text = "NO"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(571, 67)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox12.TabIndex = 71
        Me.CheckBox12.Text = "SI"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'IconPictureBox12
        '
        Me.IconPictureBox12.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox12.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox12.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox12.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox12.IconSize = 15
        Me.IconPictureBox12.Location = New System.Drawing.Point(665, 66)
        Me.IconPictureBox12.Name = "IconPictureBox12"
        Me.IconPictureBox12.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox12.TabIndex = 70
        Me.IconPictureBox12.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(568, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(130, 13)
        Me.Label14.TabIndex = 69
        Me.Label14.Text = "GENERAR SECUENCIAL"
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(452, 120)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(42, 17)
        Me.CheckBox13.TabIndex = 76
        Me.CheckBox13.Text = "NO"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(410, 120)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(36, 17)
        Me.CheckBox14.TabIndex = 75
        Me.CheckBox14.Text = "SI"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'IconPictureBox13
        '
        Me.IconPictureBox13.BackColor = System.Drawing.SystemColors.Control
        Me.IconPictureBox13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox13.IconChar = FontAwesome.Sharp.IconChar.Question
        Me.IconPictureBox13.IconColor = System.Drawing.SystemColors.ControlText
        Me.IconPictureBox13.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox13.IconSize = 15
        Me.IconPictureBox13.Location = New System.Drawing.Point(504, 119)
        Me.IconPictureBox13.Name = "IconPictureBox13"
        Me.IconPictureBox13.Size = New System.Drawing.Size(15, 18)
        Me.IconPictureBox13.TabIndex = 74
        Me.IconPictureBox13.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(407, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(149, 13)
        Me.Label15.TabIndex = 73
        Me.Label15.Text = "PRODUCTOS CON VALOR 0"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.PridaVik.My.Resources.Resources.NO_disponible_43_7
        Me.PictureBox1.Location = New System.Drawing.Point(373, 154)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 53)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 77
        Me.PictureBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(444, 154)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 80
        Me.Button4.Text = "L.especial"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(444, 183)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 81
        Me.Button5.Text = "L.general"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(520, 183)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 82
        Me.Button6.Text = "L.excel"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(324, 154)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 53)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 83
        Me.PictureBox2.TabStop = False
        '
        'diseño_factura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 611)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CheckBox13)
        Me.Controls.Add(Me.CheckBox14)
        Me.Controls.Add(Me.IconPictureBox13)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.CheckBox11)
        Me.Controls.Add(Me.CheckBox12)
        Me.Controls.Add(Me.IconPictureBox12)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.IconPictureBox11)
        Me.Controls.Add(Me.IconPictureBox10)
        Me.Controls.Add(Me.MetroTextBox1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.CheckBox9)
        Me.Controls.Add(Me.CheckBox10)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.IconButton3)
        Me.Controls.Add(Me.IconButton2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.IconPictureBox9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.IconPictureBox8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.IconPictureBox7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.IconPictureBox6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.IconPictureBox5)
        Me.Controls.Add(Me.IconPictureBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.IconPictureBox3)
        Me.Controls.Add(Me.IconPictureBox2)
        Me.Controls.Add(Me.IconPictureBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker_fecha)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "diseño_factura"
        Me.Text = "diseño_factura"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DateTimePicker_fecha As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents IconPictureBox1 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox2 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox3 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents IconPictureBox4 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox5 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents IconPictureBox6 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents IconPictureBox7 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents IconPictureBox8 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox9 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents IconButton2 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton3 As FontAwesome.Sharp.IconButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents MetroTextBox1 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents IconPictureBox10 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox11 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents IconPictureBox12 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label14 As Label
    Friend WithEvents CheckBox13 As CheckBox
    Friend WithEvents CheckBox14 As CheckBox
    Friend WithEvents IconPictureBox13 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label15 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents PictureBox2 As PictureBox
End Class
