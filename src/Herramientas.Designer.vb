Partial Class Herramientas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IconButton1 = New FontAwesome.Sharp.IconButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.IconButton3 = New FontAwesome.Sharp.IconButton()
        Me.IconButton4 = New FontAwesome.Sharp.IconButton()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MetroTextBox1 = New MetroFramework.Controls.MetroTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.IconButton5 = New FontAwesome.Sharp.IconButton()
        Me.MetroTextBox2 = New MetroFramework.Controls.MetroTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.IconButton2 = New FontAwesome.Sharp.IconButton()
        Me.IconPictureBox2 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox1 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.MetroTextBox6 = New MetroFramework.Controls.MetroTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.MetroTextBox5 = New MetroFramework.Controls.MetroTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.MetroTextBox4 = New MetroFramework.Controls.MetroTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.MetroTextBox3 = New MetroFramework.Controls.MetroTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.MetroTextBox7 = New MetroFramework.Controls.MetroTextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MetroTextBox8 = New MetroFramework.Controls.MetroTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.IconButton6 = New FontAwesome.Sharp.IconButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.MetroTextBox9 = New MetroFramework.Controls.MetroTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.MetroTextBox10 = New MetroFramework.Controls.MetroTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.MetroTextBox11 = New MetroFramework.Controls.MetroTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.MetroTextBox12 = New MetroFramework.Controls.MetroTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.MetroTextBox13 = New MetroFramework.Controls.MetroTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.MetroTextBox14 = New MetroFramework.Controls.MetroTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.IconPictureBox3 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconPictureBox4 = New FontAwesome.Sharp.IconPictureBox()
        Me.IconButton7 = New FontAwesome.Sharp.IconButton()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.MetroTextBox15 = New MetroFramework.Controls.MetroTextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btngenerabak = New FontAwesome.Sharp.IconButton()
        Me.btncargabak = New FontAwesome.Sharp.IconButton()
        Me.btneliminabase = New FontAwesome.Sharp.IconButton()
        Me.btnmodificaempresa = New FontAwesome.Sharp.IconButton()
        Me.btnagregaempresa = New FontAwesome.Sharp.IconButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.estadoempresa = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.LBLrespaldo = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblservercopi = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(10, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 480)
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ComboBox1, Me.Label2, Me.ComboBox2, Me.Label3, Me.ComboBox3, Me.Label4, Me.ComboBox4, Me.Label5, Me.ComboBox5, Me.Label36, Me.TextBox1})
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Factura"
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label14, Me.ComboBox9, Me.Label15, Me.ComboBox10})
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "Reimpresión"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.ComboBox11, Me.Label7, Me.ComboBox6, Me.Label8, Me.ComboBox7, Me.Label9, Me.ComboBox8})
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Productos"
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label30, Me.MetroTextBox14, Me.Label31, Me.MetroTextBox11, Me.Label32, Me.MetroTextBox10, Me.Label33, Me.MetroTextBox9, Me.Label34, Me.MetroTextBox12, Me.Label35, Me.MetroTextBox13})
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Perfil"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label37, Me.ComboBox13, Me.Label38, Me.MetroTextBox15, Me.Label40, Me.ComboBox14, Me.IconButton7})
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Sucursal"
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label19, Me.MetroTextBox3, Me.Label20, Me.MetroTextBox4, Me.Label21, Me.MetroTextBox5, Me.Label22, Me.MetroTextBox6, Me.Label23, Me.MetroTextBox7, Me.Label24, Me.MetroTextBox8, Me.Label12, Me.MetroTextBox1, Me.Label13, Me.MetroTextBox2, Me.DataGridView1, Me.IconButton5, Me.IconButton4, Me.IconButton3, Me.Picture, Me.CheckBox1, Me.CheckBox2, Me.Label51, Me.LBLrespaldo, Me.Label52, Me.lblservercopi, Me.btnagregaempresa, Me.btnmodificaempresa, Me.btneliminabase, Me.estadoempresa})
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Empresas"
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.AddRange(New System.Windows.Forms.Control() {Me.IconButton2, Me.IconButton6, Me.Label27, Me.IconPictureBox1, Me.IconPictureBox2})
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Licencia"
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label29, Me.ComboBox12, Me.btngenerabak, Me.btncargabak, Me.Label10, Me.Label11, Me.Panel1, Me.Label16, Me.Label18, Me.Label17, Me.Label26, Me.Label25, Me.Label28, Me.Button2, Me.Button1, Me.PictureBox1, Me.Label39, Me.IconPictureBox3, Me.IconPictureBox4, Me.Label44, Me.Label43, Me.Label41, Me.Label42, Me.Label45, Me.Label47, Me.Label46, Me.Label48})
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Text = "Respaldo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Precio en factura:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(200, 10)
        Me.ComboBox1.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Items.AddRange(New Object() {"Automatico", "Precio 1", "Precio 2", "Precio 3"})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Enviar correo:"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(200, 42)
        Me.ComboBox2.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Items.AddRange(New Object() {"Automatico", "Siempre", "Nunca"})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Envío al SRI:"
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(200, 74)
        Me.ComboBox3.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Items.AddRange(New Object() {"Automatico", "Al Darle ENVIAR"})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Impresión al guardar:"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(200, 106)
        Me.ComboBox4.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Items.AddRange(New Object() {"Punto de Venta 58mm", "Punto de Venta 80mm", "Formato A4", "Nunca"})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Ver antes de imprimir:"
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(200, 138)
        Me.ComboBox5.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Items.AddRange(New Object() {"Si", "No"})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 174)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "IVA de la empresa (%):"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(200, 170)
        Me.TextBox1.Size = New System.Drawing.Size(80, 24)
        Me.TextBox1.Name = "TextBox1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Impresión al cargar:"
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(200, 10)
        Me.ComboBox9.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Items.AddRange(New Object() {"Punto de Venta 58mm", "Punto de Venta 80mm", "Formato A4", "Nunca"})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Ver al cargar:"
        '
        'ComboBox10
        '
        Me.ComboBox10.Location = New System.Drawing.Point(200, 42)
        Me.ComboBox10.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Items.AddRange(New Object() {"Si", "No"})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Producto con IVA:"
        '
        'ComboBox11
        '
        Me.ComboBox11.Location = New System.Drawing.Point(200, 10)
        Me.ComboBox11.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Items.AddRange(New Object() {"IVA", "Sin IVA"})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Precios a mostrar:"
        '
        'ComboBox6
        '
        Me.ComboBox6.Location = New System.Drawing.Point(200, 42)
        Me.ComboBox6.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Items.AddRange(New Object() {"Solo Precio 1", "Solo Precio 2", "Solo Precio 3", "Todos los Precios"})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "IVA al crear producto:"
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(200, 74)
        Me.ComboBox7.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Items.AddRange(New Object() {"IVA", "Sin IVA"})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Compra / venta:"
        '
        'ComboBox8
        '
        Me.ComboBox8.Location = New System.Drawing.Point(200, 106)
        Me.ComboBox8.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Items.AddRange(New Object() {"Compra", "Venta", "Ambos"})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Usuario:"
        '
        'MetroTextBox14
        '
        Me.MetroTextBox14.Location = New System.Drawing.Point(200, 10)
        Me.MetroTextBox14.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox14.Name = "MetroTextBox14"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 46)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Correo:"
        '
        'MetroTextBox11
        '
        Me.MetroTextBox11.Location = New System.Drawing.Point(200, 42)
        Me.MetroTextBox11.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox11.Name = "MetroTextBox11"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 78)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Nombre:"
        '
        'MetroTextBox10
        '
        Me.MetroTextBox10.Location = New System.Drawing.Point(200, 74)
        Me.MetroTextBox10.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox10.Name = "MetroTextBox10"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 110)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Cédula:"
        '
        'MetroTextBox9
        '
        Me.MetroTextBox9.Location = New System.Drawing.Point(200, 106)
        Me.MetroTextBox9.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox9.Name = "MetroTextBox9"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 142)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Nueva clave:"
        '
        'MetroTextBox12
        '
        Me.MetroTextBox12.Location = New System.Drawing.Point(200, 138)
        Me.MetroTextBox12.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox12.Name = "MetroTextBox12"
        Me.MetroTextBox12.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 174)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Repita la clave:"
        '
        'MetroTextBox13
        '
        Me.MetroTextBox13.Location = New System.Drawing.Point(200, 170)
        Me.MetroTextBox13.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox13.Name = "MetroTextBox13"
        Me.MetroTextBox13.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(10, 14)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Sucursal de este equipo:"
        '
        'ComboBox13
        '
        Me.ComboBox13.Location = New System.Drawing.Point(200, 10)
        Me.ComboBox13.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Items.AddRange(New Object() {"1", "2"})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(10, 46)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Secuencial:"
        '
        'MetroTextBox15
        '
        Me.MetroTextBox15.Location = New System.Drawing.Point(200, 42)
        Me.MetroTextBox15.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox15.Name = "MetroTextBox15"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(10, 78)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Generar sucursal:"
        '
        'ComboBox14
        '
        Me.ComboBox14.Location = New System.Drawing.Point(200, 74)
        Me.ComboBox14.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Items.AddRange(New Object() {"Siempre", "Nunca"})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "RUC:"
        '
        'MetroTextBox3
        '
        Me.MetroTextBox3.Location = New System.Drawing.Point(200, 10)
        Me.MetroTextBox3.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox3.Name = "MetroTextBox3"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Propietario:"
        '
        'MetroTextBox4
        '
        Me.MetroTextBox4.Location = New System.Drawing.Point(200, 42)
        Me.MetroTextBox4.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox4.Name = "MetroTextBox4"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 78)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Correo:"
        '
        'MetroTextBox5
        '
        Me.MetroTextBox5.Location = New System.Drawing.Point(200, 74)
        Me.MetroTextBox5.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox5.Name = "MetroTextBox5"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Nombre:"
        '
        'MetroTextBox6
        '
        Me.MetroTextBox6.Location = New System.Drawing.Point(200, 106)
        Me.MetroTextBox6.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox6.Name = "MetroTextBox6"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 142)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Dirección:"
        '
        'MetroTextBox7
        '
        Me.MetroTextBox7.Location = New System.Drawing.Point(200, 138)
        Me.MetroTextBox7.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox7.Name = "MetroTextBox7"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 174)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Logo (ruta):"
        '
        'MetroTextBox8
        '
        Me.MetroTextBox8.Location = New System.Drawing.Point(200, 170)
        Me.MetroTextBox8.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox8.Name = "MetroTextBox8"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 206)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Firma electrónica (.p12):"
        '
        'MetroTextBox1
        '
        Me.MetroTextBox1.Location = New System.Drawing.Point(200, 202)
        Me.MetroTextBox1.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox1.Name = "MetroTextBox1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 238)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Clave de la firma:"
        '
        'MetroTextBox2
        '
        Me.MetroTextBox2.Location = New System.Drawing.Point(200, 234)
        Me.MetroTextBox2.Size = New System.Drawing.Size(220, 24)
        Me.MetroTextBox2.Name = "MetroTextBox2"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Base de datos:"
        '
        'ComboBox12
        '
        Me.ComboBox12.Location = New System.Drawing.Point(200, 10)
        Me.ComboBox12.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Items.AddRange(New Object() {})
        '
        'IconButton7
        '
        Me.IconButton7.Location = New System.Drawing.Point(200, 120)
        Me.IconButton7.Size = New System.Drawing.Size(170, 30)
        Me.IconButton7.Name = "IconButton7"
        Me.IconButton7.Text = "Guardar sucursal"
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(480, 10)
        Me.DataGridView1.Size = New System.Drawing.Size(300, 200)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ReadOnly = True
        '
        'IconButton5
        '
        Me.IconButton5.Location = New System.Drawing.Point(425, 218)
        Me.IconButton5.Size = New System.Drawing.Size(40, 24)
        Me.IconButton5.Name = "IconButton5"
        Me.IconButton5.Text = "..."
        '
        'IconButton4
        '
        Me.IconButton4.Location = New System.Drawing.Point(480, 220)
        Me.IconButton4.Size = New System.Drawing.Size(140, 30)
        Me.IconButton4.Name = "IconButton4"
        Me.IconButton4.Text = "Elegir logo"
        '
        'IconButton3
        '
        Me.IconButton3.Location = New System.Drawing.Point(630, 220)
        Me.IconButton3.Size = New System.Drawing.Size(140, 30)
        Me.IconButton3.Name = "IconButton3"
        Me.IconButton3.Text = "Quitar logo"
        '
        'Picture
        '
        Me.Picture.Location = New System.Drawing.Point(480, 256)
        Me.Picture.Size = New System.Drawing.Size(120, 90)
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 300)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Base de datos en este equipo"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(10, 324)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Copiar productos de otra empresa"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(10, 350)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Copia:"
        Me.Label51.Visible = False
        '
        'LBLrespaldo
        '
        Me.LBLrespaldo.AutoSize = True
        Me.LBLrespaldo.Location = New System.Drawing.Point(60, 350)
        Me.LBLrespaldo.Name = "LBLrespaldo"
        Me.LBLrespaldo.Text = ""
        Me.LBLrespaldo.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(60, 368)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = ""
        Me.Label52.Visible = False
        '
        'lblservercopi
        '
        Me.lblservercopi.AutoSize = True
        Me.lblservercopi.Location = New System.Drawing.Point(60, 386)
        Me.lblservercopi.Name = "lblservercopi"
        Me.lblservercopi.Text = ""
        Me.lblservercopi.Visible = False
        '
        'btnagregaempresa
        '
        Me.btnagregaempresa.Location = New System.Drawing.Point(10, 410)
        Me.btnagregaempresa.Size = New System.Drawing.Size(140, 30)
        Me.btnagregaempresa.Name = "btnagregaempresa"
        Me.btnagregaempresa.Text = "Crear empresa"
        '
        'btnmodificaempresa
        '
        Me.btnmodificaempresa.Location = New System.Drawing.Point(160, 410)
        Me.btnmodificaempresa.Size = New System.Drawing.Size(140, 30)
        Me.btnmodificaempresa.Name = "btnmodificaempresa"
        Me.btnmodificaempresa.Text = "Modificar"
        '
        'btneliminabase
        '
        Me.btneliminabase.Location = New System.Drawing.Point(310, 410)
        Me.btneliminabase.Size = New System.Drawing.Size(140, 30)
        Me.btneliminabase.Name = "btneliminabase"
        Me.btneliminabase.Text = "Eliminar"
        '
        'estadoempresa
        '
        Me.estadoempresa.AutoSize = True
        Me.estadoempresa.Location = New System.Drawing.Point(460, 416)
        Me.estadoempresa.Name = "estadoempresa"
        Me.estadoempresa.Text = ""
        '
        'IconButton2
        '
        Me.IconButton2.Location = New System.Drawing.Point(10, 10)
        Me.IconButton2.Size = New System.Drawing.Size(180, 30)
        Me.IconButton2.Name = "IconButton2"
        Me.IconButton2.Text = "Registrar serial"
        '
        'IconButton6
        '
        Me.IconButton6.Location = New System.Drawing.Point(10, 50)
        Me.IconButton6.Size = New System.Drawing.Size(180, 30)
        Me.IconButton6.Name = "IconButton6"
        Me.IconButton6.Text = "Actualizar cupo"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(200, 58)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = ""
        '
        'IconPictureBox1
        '
        Me.IconPictureBox1.Location = New System.Drawing.Point(200, 10)
        Me.IconPictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.IconPictureBox1.Name = "IconPictureBox1"
        Me.IconPictureBox1.Visible = False
        Me.IconPictureBox1.IconChar = FontAwesome.Sharp.IconChar.UserTie
        '
        'IconPictureBox2
        '
        Me.IconPictureBox2.Location = New System.Drawing.Point(230, 10)
        Me.IconPictureBox2.Size = New System.Drawing.Size(26, 26)
        Me.IconPictureBox2.Name = "IconPictureBox2"
        Me.IconPictureBox2.Visible = False
        Me.IconPictureBox2.IconChar = FontAwesome.Sharp.IconChar.Question
        '
        'btngenerabak
        '
        Me.btngenerabak.Location = New System.Drawing.Point(10, 50)
        Me.btngenerabak.Size = New System.Drawing.Size(170, 30)
        Me.btngenerabak.Name = "btngenerabak"
        Me.btngenerabak.Text = "Generar respaldo"
        '
        'btncargabak
        '
        Me.btncargabak.Location = New System.Drawing.Point(190, 50)
        Me.btncargabak.Size = New System.Drawing.Size(170, 30)
        Me.btncargabak.Name = "btncargabak"
        Me.btncargabak.Text = "Cargar respaldo"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(200, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(390, 100)
        Me.Panel1.Size = New System.Drawing.Size(150, 24)
        Me.Panel1.Name = "Panel1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(580, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 130)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(200, 130)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(390, 130)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = ""
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(580, 130)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = ""
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 160)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = ""
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(200, 160)
        Me.Button2.Size = New System.Drawing.Size(150, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Button2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(390, 160)
        Me.Button1.Size = New System.Drawing.Size(150, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(580, 160)
        Me.PictureBox1.Size = New System.Drawing.Size(150, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 190)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = ""
        '
        'IconPictureBox3
        '
        Me.IconPictureBox3.Location = New System.Drawing.Point(200, 190)
        Me.IconPictureBox3.Size = New System.Drawing.Size(150, 24)
        Me.IconPictureBox3.Name = "IconPictureBox3"
        '
        'IconPictureBox4
        '
        Me.IconPictureBox4.Location = New System.Drawing.Point(390, 190)
        Me.IconPictureBox4.Size = New System.Drawing.Size(150, 24)
        Me.IconPictureBox4.Name = "IconPictureBox4"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(580, 190)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = ""
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 220)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = ""
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(200, 220)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = ""
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(390, 220)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = ""
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(580, 220)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = ""
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(10, 250)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = ""
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(200, 250)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = ""
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(390, 250)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = ""
        '
        'IconButton1
        '
        Me.IconButton1.IconChar = FontAwesome.Sharp.IconChar.Save
        Me.IconButton1.Location = New System.Drawing.Point(10, 500)
        Me.IconButton1.Name = "IconButton1"
        Me.IconButton1.Size = New System.Drawing.Size(200, 34)
        Me.IconButton1.Text = "Guardar parámetros y perfil"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'Herramientas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(820, 545)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.IconButton1)
        Me.Name = "Herramientas"
        Me.Text = "Herramientas"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents IconButton1 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents IconButton3 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconButton4 As FontAwesome.Sharp.IconButton
    Friend WithEvents Picture As PictureBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label13 As Label
    Friend WithEvents MetroTextBox1 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents IconButton5 As FontAwesome.Sharp.IconButton
    Friend WithEvents MetroTextBox2 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents IconButton2 As FontAwesome.Sharp.IconButton
    Friend WithEvents IconPictureBox2 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents IconPictureBox1 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label23 As Label
    Friend WithEvents MetroTextBox6 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents MetroTextBox5 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents MetroTextBox4 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents MetroTextBox3 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents MetroTextBox7 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents MetroTextBox8 As MetroFramework.Controls.MetroTextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents IconButton6 As FontAwesome.Sharp.IconButton
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Label29 As Label
    Friend WithEvents ComboBox12 As ComboBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents MetroTextBox9 As MetroFramework.Controls.MetroTextBox
End Class
