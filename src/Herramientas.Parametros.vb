Partial Public Class Herramientas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls iniciousuarioparametrofactura first, then shows an icon based on Form1.Label12:
    ''' IconPictureBox2 for "DEMO", IconPictureBox1 for "ok", and neither for any other text. The
    ''' company grid is filled last.
    ''' </summary>
    Private Sub Herramientas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        iniciousuarioparametrofactura()

        If Form1.Label12.Text = "DEMO" Then
            IconPictureBox2.Visible = True
        ElseIf Form1.Label12.Text = "ok" Then
            IconPictureBox1.Visible = True
        End If

        cargaempresadata()

    End Sub
    Private Sub cargaempresadata()

        ' Clearing the columns before rebinding drops those generated from the previous source, so
        ' a reload shows only the Nombre_empresa column.
        DataGridView1.Columns.Clear()

        conexion_empres.consulta("SELECT Nombre_empresa FROM Empresa")
        ' consulta leaves its result in conexion_empres.dv, and the grid binds to that view before
        ' the connection is closed.
        DataGridView1.DataSource = conexion_empres.dv

        conexion_empres.conexion.Close()
    End Sub
    ''' <summary>
    ''' Turns the text shown in each combo box into the numeric code stored in Parametros, for
    ''' example "Formato A4" in ComboBox4 gives impre_fac = 3. Text matching none of the listed
    ''' options leaves that variable at its earlier value, and the save then writes that value.
    ''' </summary>
    Sub facturastring()

        If ComboBox1.Text = "Automatico" Then
            precio_factura = 1
        ElseIf ComboBox1.Text = "Precio 1" Then
            precio_factura = 2
        ElseIf ComboBox1.Text = "Precio 2" Then
            precio_factura = 3
        ElseIf ComboBox1.Text = "Precio 3" Then
            precio_factura = 4

        End If


        If ComboBox2.Text = "Automatico" Then
            eniar_correo = 1
        ElseIf ComboBox2.Text = "Siempre" Then
            eniar_correo = 2
        ElseIf ComboBox2.Text = "Nunca" Then
            eniar_correo = 3
        End If

        If ComboBox3.Text = "Automatico" Then
            envio_sri = 1
        ElseIf ComboBox3.Text = "Al Darle ENVIAR" Then
            envio_sri = 2
        End If

        If ComboBox4.Text = "Punto de Venta 58mm" Then
            impre_fac = 1
        ElseIf ComboBox4.Text = "Punto de Venta 80mm" Then
            impre_fac = 2
        ElseIf ComboBox4.Text = "Formato A4" Then
            impre_fac = 3
        ElseIf ComboBox4.Text = "Nunca" Then
            impre_fac = 4

        End If

        If ComboBox5.Text = "Si" Then
            visual_fac = 1
        ElseIf ComboBox5.Text = "No" Then
            visual_fac = 2
        End If

        ' ComboBox9 uses the same four options and codes 1 to 4 as ComboBox4, but fills
        ' impre_fac_load.
        If ComboBox9.Text = "Punto de Venta 58mm" Then
            impre_fac_load = 1
        ElseIf ComboBox9.Text = "Punto de Venta 80mm" Then
            impre_fac_load = 2
        ElseIf ComboBox9.Text = "Formato A4" Then
            impre_fac_load = 3
        ElseIf ComboBox9.Text = "Nunca" Then
            impre_fac_load = 4

        End If

        If ComboBox10.Text = "Si" Then
            visual_fac_load = 1
        ElseIf ComboBox10.Text = "No" Then
            visual_fac_load = 2
        End If

        If ComboBox8.Text = "Compra" Then
            mostrar_com_ven = 1
        ElseIf ComboBox8.Text = "Venta" Then
            mostrar_com_ven = 2
        ElseIf ComboBox8.Text = "Ambos" Then
            mostrar_com_ven = 3
        End If

        If ComboBox7.Text = "IVA" Then
            producto_iva_crea = 1
        ElseIf ComboBox7.Text = "Sin IVA" Then
            producto_iva_crea = 2
        End If
        If ComboBox6.Text = "Solo Precio 1" Then
            mostrar_precio = 1
        ElseIf ComboBox6.Text = "Solo Precio 2" Then
            mostrar_precio = 2
        ElseIf ComboBox6.Text = "Solo Precio 3" Then
            mostrar_precio = 3
        ElseIf ComboBox6.Text = "Todos los Precios" Then
            mostrar_precio = 4
        End If
        If ComboBox11.Text = "IVA" Then
            producto_iva = 1
        ElseIf ComboBox11.Text = "Sin IVA" Then
            producto_iva = 2
        End If

        If ComboBox14.Text = "Siempre" Then
            sucursalgenera = 1
        ElseIf ComboBox14.Text = "Nunca" Then
            sucursalgenera = 2
        End If


    End Sub
    ''' <summary>
    ''' Saves in a fixed order: the parameters of the user in Form1.Label4, then the profile through
    ''' actualizausuario, then a read of that user's row. The closing message appears even when
    ''' actualizausuario rejected mismatched passwords, because that method only shows its own
    ''' message and returns.
    ''' </summary>
    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        facturastring()
        ' Each code is put in quotes inside the SET list. conexion.Actualizar joins that list with
        ' the table name and the WHERE condition.
        Dim query As String = " precio_factura = '" & precio_factura & "', eniar_correo = '" & eniar_correo & "', envio_sri = '" & envio_sri & "', 
impre_fac = '" & impre_fac & "', visual_fac = '" & visual_fac & "', impre_fac_load = '" & impre_fac_load & "', visual_fac_load = '" & visual_fac_load & "',
producto_iva = '" & producto_iva & "', mostrar_precio = '" & mostrar_precio & "', mostrar_com_ven = '" & mostrar_com_ven & "',
producto_iva_crea = '" & producto_iva_crea & "', sucursalgenera = '" & sucursalgenera & "' "

        ' Doubling single quotes keeps an apostrophe in the id inside its SQL literal.
        conexion.Actualizar("Parametros", query, "UsuarioId = '" & Replace(Form1.Label4.Text, "'", "''") & "'")
        conexion.conexion.Close()

        actualizausuario()

        conexion.consultatext("SELECT * FROM Usuarios where UsuarioNombre = '" & Replace(Form1.Label1.Text, "'", "''") & "'")
        Dim rol As String = conexion.dr("rol").ToString()
        conexion.conexion.Close()

        MessageBox.Show("Parametros actualizados cierre la sesion para aplicar los cambios")

    End Sub
    Private Sub IconButton7_Click(sender As Object, e As EventArgs) Handles IconButton7.Click
        sucursal()
    End Sub

    ''' <summary>
    ''' Stores the branch secuencial for the company found by the RUC in MetroTextBox3, this PC
    ''' (Form1.Label11) and the branch in ComboBox13. A row matching company, branch and PC is
    ''' updated; otherwise one is inserted. The UPDATE's WHERE tests only PC and branch, so it
    ''' rewrites every row with that pair, whatever its company.
    ''' </summary>
    Sub sucursal()
        conexion.consultatext("SELECT * FROM Empresas where EmpresaRuc = '" & Replace(MetroTextBox3.Text, "'", "''") & "'")
        ' EmpresaId is escaped too, because it goes back into the next statement as a literal.
        Dim empresaId As String = Replace(conexion.dr("EmpresaId").ToString(), "'", "''")
        conexion.conexion.Close()
        Dim idPc As String = Replace(Form1.Label11.Text, "'", "''")
        Dim nombreSucursal As String = Replace(ComboBox13.Text, "'", "''")
        Dim secuencial As String = Replace(MetroTextBox15.Text, "'", "''")
        conexion.consultatext("IF EXISTS (SELECT * FROM SUCURSAL where ID_EMPRESA = '" & empresaId & "' AND sucursal = '" & nombreSucursal & "' AND ID_PC = '" & idPc & "')
BEGIN
UPDATE SUCURSAL
SET ID_EMPRESA = '" & empresaId & "', ID_PC = '" & idPc & "', sucursal = '" & nombreSucursal & "', SECUENCIAL = '" & secuencial & "'
WHERE ID_PC = '" & idPc & "' and sucursal = '" & nombreSucursal & "'
END
ELSE
BEGIN 
INSERT INTO SUCURSAL (ID_EMPRESA, ID_PC, sucursal, SECUENCIAL) VALUES ('" & empresaId & "', '" & idPc & "', '" & nombreSucursal & "', '" & secuencial & "')
END
")

        conexion.conexion.Close()

    End Sub
    Sub actualizausuario()
        Dim query As String

        ' A string compared with Nothing in VB is equal when it is empty. So if either password
        ' box is blank, only the user name, email, full name and cedula are saved, and Password
        ' stays as it was.
        If MetroTextBox13.Text = Nothing Or MetroTextBox12.Text = Nothing Then
            query = " UsuarioNombre = '" & Replace(MetroTextBox14.Text, "'", "''") & "', Email = '" & Replace(MetroTextBox11.Text, "'", "''") & "',
Nombre_usuario = '" & Replace(MetroTextBox10.Text, "'", "''") & "', Cedula_usuario = '" & Replace(MetroTextBox9.Text, "'", "''") & "'"

            ' The row is found by the logged-in name in Form1.Label1, so the current user's row is
            ' matched even when MetroTextBox14 gives it a new name.
            conexion.Actualizar("Usuarios", query, "UsuarioNombre = '" & Replace(Form1.Label1.Text, "'", "''") & "'")
            conexion.conexion.Close()

        ElseIf MetroTextBox12.Text = MetroTextBox13.Text Then
            query = " UsuarioNombre = '" & Replace(MetroTextBox14.Text, "'", "''") & "', Email = '" & Replace(MetroTextBox11.Text, "'", "''") & "',
Nombre_usuario = '" & Replace(MetroTextBox10.Text, "'", "''") & "', Cedula_usuario = '" & Replace(MetroTextBox9.Text, "'", "''") & "', Password = ENCRYPTBYPASSPHRASE('password', '" & Replace(MetroTextBox13.Text, "'", "''") & "')"

            conexion.Actualizar("Usuarios", query, " UsuarioNombre = '" & Replace(Form1.Label1.Text, "'", "''") & "'")
            conexion.conexion.Close()

        Else
            MessageBox.Show("La contraseña no coincide")
            MetroTextBox12.Clear()
            MetroTextBox13.Clear()
        End If


    End Sub

    Private Sub IconButton4_Click(sender As Object, e As EventArgs) Handles IconButton4.Click
        OpenFileDialog1.InitialDirectory = ("C:\")
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Image.FromFile keeps its file locked until the image is disposed, so the old image
            ' is released before a new one is loaded.
            If Picture.Image IsNot Nothing Then Picture.Image.Dispose()
            Picture.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
            ' MetroTextBox8 keeps the chosen path alongside the preview.
            MetroTextBox8.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub IconButton3_Click(sender As Object, e As EventArgs) Handles IconButton3.Click
        ' Only the preview is cleared; MetroTextBox8 still holds the previous path.
        Picture.Image = Nothing
    End Sub

    Private Sub IconButton5_Click(sender As Object, e As EventArgs) Handles IconButton5.Click
        ' OpenFileDialog1 is shared, so this filter stays set for a later IconButton4 dialog.
        ' Likewise, the C:\ start folder set by IconButton4 stays set for this one.
        OpenFileDialog1.Filter = ("All Files (*.*)|*.*")
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            MetroTextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub
End Class
