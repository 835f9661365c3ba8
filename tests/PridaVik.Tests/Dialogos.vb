Imports System.Reflection

''' <summary>
''' Answers the message boxes that the code under test shows, as a user would, and keeps their
''' texts. It works inside the message box's own modal loop, on the test's thread.
''' </summary>
Public NotInheritable Class Dialogos
    Implements IDisposable

    Private ReadOnly reloj As New Timer With {.Interval = 50}
    Public ReadOnly Textos As New List(Of String)
    Public Property Respuesta As DialogResult = DialogResult.OK
    ''' <summary>What the user does in any other window that opens while the code runs.</summary>
    Public Property AlAbrir As Action(Of Form)

    Public Sub New()
        AddHandler reloj.Tick, AddressOf Revisar
        reloj.Start()
    End Sub

    Private Sub Revisar(sender As Object, e As EventArgs)
        For Each abierto In Application.OpenForms.Cast(Of Form)().ToList()
            If abierto.GetType().Name = "MessageBoxForm" AndAlso abierto.Visible Then
                Dim campo = abierto.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Textos.Add(CStr(campo.GetValue(abierto)))
                abierto.DialogResult = Respuesta
            ElseIf AlAbrir IsNot Nothing AndAlso abierto.Modal AndAlso abierto.Visible Then
                Dim accion = AlAbrir
                AlAbrir = Nothing
                accion(abierto)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class

''' <summary>What a user does with the mouse, for controls whose form is not on screen.</summary>
Public Module Usuario

    Public Sub Clic(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

End Module

''' <summary>What a user does in the program: log in, type into a grid cell.</summary>
Public Module Programa

    ''' <summary>Logs in through the login window, by default to the starter company as ADMIN; returns the main window.</summary>
    Public Function Entrar(Optional usuario As String = "ADMIN", Optional clave As String = "ADMIN", Optional empresa As String = "EMPRESA DEMO") As PridaVik.Form1
        Dim sesion = PridaVik.My.MyProject.Forms.Sesion
        sesion.cargaempres()
        sesion.ComboBox1.SelectedIndex = sesion.ComboBox1.FindStringExact(empresa)
        sesion.User.Text = usuario
        sesion.Pass.Text = clave
        sesion.sesionini()
        Return PridaVik.My.MyProject.Forms.Form1
    End Function

    ''' <summary>Types a value into a cell and leaves it, as the grid's CellEndEdit sees it.</summary>
    Public Sub Escribir(grid As DataGridView, fila As Integer, columna As Integer, valor As Object)
        grid.Rows(fila).Cells(columna).Value = valor
        GetType(DataGridView).GetMethod("OnCellEndEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(columna, fila)})
    End Sub

    ''' <summary>Types a value into the grid's new row, as a user does, and waits for the grid's handlers.</summary>
    Public Sub EscribirNueva(grid As DataGridView, columna As Integer, valor As String)
        grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells(columna)
        grid.BeginEdit(True)
        grid.EditingControl.Text = valor
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>What a user does in an InputBox: types the text and presses OK.</summary>
    Public Function Escribe(texto As String) As Action(Of Form)
        Return Sub(caja)
                   caja.Controls.OfType(Of TextBox)().Single().Text = texto
                   caja.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Presses a key in a control, as its KeyPress handlers see it.</summary>
    Public Sub Tecla(control As Control, tecla As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyPressEventArgs(tecla)})
    End Sub

    ''' <summary>The first value of a query on the selected company, or Nothing without rows.</summary>
    Public Function Valor(sql As String) As String
        Dim cx As New PridaVik.Conexion
        cx.consultatext(sql)
        Dim dato = If(cx.dr.HasRows, cx.dr(0).ToString(), Nothing)
        cx.conexion.Close()
        Return dato
    End Function

    ''' <summary>Adds an active product to the selected company.</summary>
    Public Sub Producto(codigo As String, precio As String, iva As String, cantidad As Integer)
        Dim cx As New PridaVik.Conexion
        cx.insertar("INSERT INTO Productos (ProductoCod, ProductoDescripcion, ProductoEstado, ProductoCosto, ProductoPrecio1, ProductoPrecio2, ProductoPrecio3, ProductoCantidad, ProductoIva, ProductoFabricacion, ProductoUbicacion, ProductoTipo, categoria_id, sub_categoria_id, bodega_id, unidad_compra_id, unidad_venta_id, imagen_id)
VALUES ('" & codigo & "', 'Producto " & codigo & "', 'act', 1, " & precio & ", " & precio & ", " & precio & ", " & cantidad & ", '" & iva & "', 0, 'A1', 0, 1, 1, 1, 1, 1, 0)")
    End Sub

    ''' <summary>
    ''' Saves a sale invoice to CONSUMIDOR FINAL of one unit of each new product, printed as the
    ''' impresion text says; returns its number. The SRI and mail boxes are ticked when asked.
    ''' </summary>
    Public Function Vender(principal As PridaVik.Form1, impresion As String, ParamArray productos As String()) As String
        Return Vender(principal, impresion, False, productos)
    End Function

    Public Function Vender(principal As PridaVik.Form1, impresion As String, sri As Boolean, ParamArray productos As String()) As String
        principal.FacturaToolStripMenuItem.PerformClick()
        Dim fac = CType(principal.PanelContenido.Tag, PridaVik.Crearfac)
        Dim numero = fac.Label16.Text
        fac.MetroComboBox3.Text = impresion
        fac.CheckBox1.Checked = False
        fac.TextBox1.Text = "9999999999"
        Tecla(fac.TextBox1, ChrW(Keys.Enter))
        For Each codigo In productos
            If Valor("SELECT ProductoId FROM Productos WHERE ProductoCod = '" & codigo & "'") Is Nothing Then Producto(codigo, "4.00", "0.00", 10)
            EscribirNueva(fac.DataGridView1, 0, codigo)
        Next
        ' A user can tick SRI only where the licence and the SRI connection leave it enabled.
        If sri Then Assert.True(fac.CheckBox2.Enabled)
        fac.CheckBox2.Checked = sri
        fac.CheckBox3.Checked = sri
        Clic(fac.IconButton7)
        Return numero
    End Function

    ''' <summary>Points the program's SRI service addresses at the SRI stand-in on this machine.</summary>
    Public Sub ApuntarSri()
        For Each servicio In {"SriRecepcion", "SriRecepcionPruebas", "SriAutorizacion"}
            Dim direccion = CStr(PridaVik.My.MySettings.Default(servicio))
            PridaVik.My.MySettings.Default(servicio) = System.Text.RegularExpressions.Regex.Replace(direccion, "https://[^/]+/", "http://127.0.0.1:8085/")
        Next
    End Sub

    ''' <summary>
    ''' Creates a company through the tools window of the logged-in main window and logs in to it as
    ''' ADMIN; returns its main window.
    ''' </summary>
    Public Function EmpresaNueva(principal As PridaVik.Form1, nombre As String, dialogos As Dialogos) As PridaVik.Form1
        principal.HerramientasToolStripMenuItem.PerformClick()
        Dim herramientas = CType(principal.PanelContenido.Tag, PridaVik.Herramientas)
        herramientas.MetroTextBox3.Text = "1790011674001"
        herramientas.MetroTextBox4.Text = "DUEÑO"
        herramientas.MetroTextBox5.Text = "nueva@correo.example"
        herramientas.MetroTextBox6.Text = nombre
        herramientas.MetroTextBox7.Text = "Cuenca"
        Clic(herramientas.btnagregaempresa)
        Assert.Contains("La empresa, fue creada exitosamente. El usuario y clave son ADMIN", dialogos.Textos)
        principal.Close()
        Return Entrar("ADMIN", "ADMIN", nombre)
    End Function

    ''' <summary>The text of a PDF file.</summary>
    Public Function TextoPdf(ruta As String) As String
        Dim inicio As New ProcessStartInfo("pdftotext", """" & ruta & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Return Process.Start(inicio).StandardOutput.ReadToEnd()
    End Function

    ''' <summary>Runs what prints, waits for the PDF that cups-pdf makes of it in $HOME/PDF and returns its text.</summary>
    Public Function Impreso(imprimir As Action) As String
        Dim carpeta = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        IO.Directory.CreateDirectory(carpeta)
        Dim antes = IO.Directory.GetFiles(carpeta, "*.pdf").ToList()
        imprimir()
        Dim nuevo As String = Nothing
        For intento = 1 To 60
            nuevo = IO.Directory.GetFiles(carpeta, "*.pdf").Except(antes).FirstOrDefault()
            If nuevo IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(nuevo)
        Threading.Thread.Sleep(1000)
        Return TextoPdf(nuevo)
    End Function

End Module
