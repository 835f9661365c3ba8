' Runs the program's sign-in window, in which the user picks a company, enters a user name and
' password, and is passed to Form1. On load it creates the working folders under C:\ plus
' conexion_empres.carpeta and fills ComboBox1 from the Empresa table. Choosing a company builds
' that company's connection string from its Empresa row, reads its id, IVA value and logo from the
' company database, and rewrites VN_EM.txt with the connection string. Signing in checks the
' company name, then whether this PC is registered for it, then the credentials, and afterwards
' hides this form until Form1 closes. The form has no standard frame, so Paint draws its rounded
' outline, and Timer1 slides the field labels up and down.
Imports System.Data.SqlClient
Imports System.Drawing.Text
Imports System.IO
Imports System.Text

Public Class Sesion
    ''' <summary>
    ''' Win32 window-class and window-long entry points, bound to their A-suffixed exports by exact
    ''' name with ANSI marshalling.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.
         InteropServices.CharSet.Ansi, EntryPoint:="GetClassLongA",
         SetLastError:=True, ExactSpelling:=True)> Public Shared Function GetClassLong(ByVal hWnd As IntPtr, ByVal nIndex As Int32) As Int32
    End Function
    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.
      InteropServices.CharSet.Ansi, EntryPoint:="GetDesktopWindow",
      SetLastError:=True, ExactSpelling:=True)> Public Shared Function GetDesktopWindow() As Int32
    End Function
    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.
     InteropServices.CharSet.Ansi, EntryPoint:="SetClassLongA",
     SetLastError:=True, ExactSpelling:=True)> Public Shared Function SetClassLong(ByVal hWnd As IntPtr, ByVal nIndex As Int32,
    ByVal dwNewLong As Int32) As Int32
    End Function
    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.
     InteropServices.CharSet.Ansi, EntryPoint:="SetWindowLongA",
     SetLastError:=True, ExactSpelling:=True)> Public Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Int32,
       ByVal dwNewLong As Int32) As Int32
    End Function
    ''' <summary>
    ''' GDI export that returns a handle to a rounded-rectangle region built from the given corners
    ''' and ellipse size.
    ''' </summary>
    <Runtime.InteropServices.DllImport("Gdi32.dll", EntryPoint:="CreateRoundRectRgn")>
    Private Shared Function CreateRoundRectRgn(ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer,
       ByVal nBottomRect As Integer, ByVal nWidthEllipse As Integer, ByVal nHeightEllipse As Integer) As IntPtr
    End Function
    ''' <summary>
    ''' One instance serves load, company selection, cargaempres and seleccionempresa. Its carpeta
    ''' names the folder under C:\, and its dr holds the rows of the last query, so each query here
    ''' is followed by closing conexion.
    ''' </summary>
    Private conexion_empres As New Conexion_empresa
    ''' <summary>
    ''' Set on each company selection from EmpresaActividadeconomica, and kept public so other forms
    ''' can read the chosen company's rate.
    ''' </summary>
    Public ivaempresa As String
    Public SD As Integer

    ''' <summary>
    ''' Drops the standard frame, because Sesion_Paint draws the rounded edge instead. Padding equal
    ''' to borderSize (2) keeps docked controls inside that edge, and the field initialisers have
    ''' already run when this line executes.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.

        InitializeComponent()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Padding = New Padding(borderSize) ' Desplazamiento interior

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Order of work: give the buttons and logo rounded shapes, make sure the folders exist, set
    ''' the tooltip, fill the company list and focus the user box.
    ''' </summary>
    Private Sub Sesion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Invalidating makes each button's Paint handler run, which is where its rounded Region is
        ' set.
        Me.IconButton1.Invalidate()
        Me.IconButton2.Invalidate()


        RoundPictureBoxCorners(PictureBox1, 20) ' Puedes ajustar el radio de las esquinas según tu preferencia

        ' Every folder path joins C:\, the configured carpeta and a fixed subfolder, so a carpeta
        ' of X gives C:\X\pdf for the PDF folder.
        Dim carpetaActualizacion As String = "C:\" + conexion_empres.carpeta + "\actualizacion"

        Dim carpetaArchivosFacturacion As String = "C:\" + conexion_empres.carpeta + "\archivosfacturacionelectronica"
        Dim carpetaAutorizados As String = "C:\" + conexion_empres.carpeta + "\documentosautorizados"
        Dim carpetaFirmados As String = "C:\" + conexion_empres.carpeta + "\documentosfirmados"
        Dim carpetaProcesados As String = "C:\" + conexion_empres.carpeta + "\facturaelectronicaprocesados"
        Dim carpetaPdf As String = "C:\" + conexion_empres.carpeta + "\pdf"
        Dim carpetaCatalogo As String = "C:\" + conexion_empres.carpeta + "\catalogo"
        Dim carpetaImagenes As String = "C:\" + conexion_empres.carpeta + "\catalogo\imagenes"
        'Si no existe la ruta, la creamos
        If Not Directory.Exists(carpetaActualizacion) Or Not Directory.Exists(carpetaImagenes) Then
            ' Only actualizacion and catalogo\imagenes are checked. If both exist, the other
            ' folders are assumed present. CreateDirectory does nothing for a folder that already
            ' exists, and the first failure skips the remaining creates and is shown.
            Try
                Directory.CreateDirectory(carpetaActualizacion)
                Directory.CreateDirectory(carpetaArchivosFacturacion)
                Directory.CreateDirectory(carpetaAutorizados)
                Directory.CreateDirectory(carpetaFirmados)
                Directory.CreateDirectory(carpetaProcesados)
                Directory.CreateDirectory(carpetaPdf)
                Directory.CreateDirectory(carpetaCatalogo)
                Directory.CreateDirectory(carpetaImagenes)
            Catch ex As Exception
                MessageBox.Show("No se pudieron crear las carpetas: " & ex.Message)
            End Try
        Else
        End If
        ' The tooltip text is a list of release notes, with vbCrLf starting each line.
        Me.ToolTip1.SetToolTip(IconPictureBox1, "*** V 1.0.1.138 ***" + vbCrLf _
                               + "- Mejora en modulos de estimados" + vbCrLf _
                               + "- Mejoras de rendimiento" + vbCrLf _
                               + "- Nuevos añadidos en inventario" + vbCrLf _
                               + "- Verificacion de disponibilidad en el servidor del SRI" + vbCrLf _
                               + "- Pasar Nota de Ventas a Facturas" + vbCrLf)

        ' The list is filled first, and DropDownList then allows only those names, which the
        ' selection handler looks up by exact text.
        cargaempres()
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList

        User.Focus()


    End Sub
    ''' <summary>
    ''' Attached to Form1.FormClosed on each successful login. It wipes both fields and shows this
    ''' hidden form again, ready for the next sign-in.
    ''' </summary>
    Private Sub logout(sender As Object, e As FormClosedEventArgs)
        User.Clear()
        Pass.Clear()
        Me.Show()
        User.Focus()


    End Sub
    ''' <summary>
    ''' Builds a closed rounded rectangle from four quarter arcs, each in a square of side 2*radius,
    ''' going clockwise from the top-left. CloseFigure and the arc ends supply the straight edges.
    ''' For radius 30 on a 400x300 rectangle the squares are 60x60 at (0,0), (340,0), (340,240) and
    ''' (0,240).
    ''' </summary>
    Private Function GetRoundedPath(rect As Rectangle, radius As Single) As Drawing2D.GraphicsPath
        Dim diameter As Single = radius * 2.0F
        Dim path As New Drawing2D.GraphicsPath
        path.StartFigure()

        path.AddArc(rect.X, rect.Y, diameter, diameter, 180, 90)
        path.AddArc(rect.Right - diameter, rect.Y, diameter, diameter, 270, 90)
        path.AddArc(rect.Right - diameter, rect.Bottom - diameter, diameter, diameter, 0, 90)
        path.AddArc(rect.X, rect.Bottom - diameter, diameter, diameter, 90, 90)
        path.CloseFigure()

        Return path
    End Function
    ''' <summary>
    ''' Clips the form to the rounded path and strokes a border pulled slightly inward, so the whole
    ''' pen width stays inside the clip. Because it runs on every Paint with the current
    ''' ClientRectangle, the region follows any resize.
    ''' </summary>
    Private Sub FormRegionAndBorder(form As Form, radius As Single, graph As Graphics,
                                borderColor As Color, borderSize As Single)
        ' A minimised form can have an empty client rectangle, and the scale factors below divide
        ' by its width and height.
        If Me.WindowState = FormWindowState.Minimized Then Return

        Using roundPath As Drawing2D.GraphicsPath = GetRoundedPath(form.ClientRectangle, radius),
           penBorder As New Pen(borderColor, borderSize),
           transform As New Drawing2D.Matrix

            graph.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            form.Region = New Region(roundPath)

            If borderSize >= 1.0F Then
                Dim rect As Rectangle = form.ClientRectangle
                ' Shrinks the path by borderSize+1 pixels in each direction. With borderSize 2 and
                ' a width of 400, scaleX = 1 - 3/400 = 0.9925. Translate prepends by default, so
                ' the 2/1.6 = 1.25 pixel shift is applied before that scale.
                Dim scaleX As Single = 1.0F - ((borderSize + 1.0F) / rect.Width)
                Dim scaleY As Single = 1.0F - ((borderSize + 1.0F) / rect.Height)

                transform.Scale(scaleX, scaleY)
                transform.Translate(borderSize / 1.6F, borderSize / 1.6F)

                ' The transform stays on the Graphics for the rest of the paint, which is why
                ' Sesion_Paint calls DrawPath before this method.
                graph.Transform = transform
                graph.DrawPath(penBorder, roundPath)

            End If

        End Using

    End Sub
    ''' <summary>
    ''' These three fields are initialised before the constructor body runs, even though they are
    ''' declared here. borderRadius shapes both outlines.
    ''' </summary>
    Private borderRadius As Integer = 30  ' Radio de los bordes curvos
    Private borderSize As Integer = 2  ' Grosor del borde
    Private borderColor As Color = Color.DarkSalmon  ' Color del borde
    ''' <summary>
    ''' Strokes the untransformed rounded outline of the full client rectangle, in the given colour,
    ''' with a fixed 3-pixel pen.
    ''' </summary>
    Private Sub DrawPath(
    ByVal rectForm As Rectangle,
    ByVal graphics As Graphics,
    ByVal color As Color
)
        Using roundPath As Drawing2D.GraphicsPath = GetRoundedPath(rectForm, borderRadius),
          penBorder As Pen = New Pen(color, 3)
            graphics.DrawPath(penBorder, roundPath)


        End Using
    End Sub


    ''' <summary>
    ''' Holds the screen colours sampled just outside the form's four corners.
    ''' </summary>
    Private Structure FormBoundsColors
        Public TopLeftColor As Color
        Public TopRightColor As Color
        Public BottomLeftColor As Color
        Public BottomRightColor As Color
    End Structure

    ''' <summary>
    ''' Copies one screen pixel at a time into a 1x1 bitmap. Bounds.Right and Bounds.Bottom are
    ''' exclusive, so they and X-1 address the first pixels beyond the form, in screen coordinates
    ''' for a top-level form. Each paint performs four screen captures.
    ''' </summary>
    Private Function GetFormBoundsColors() As FormBoundsColors
        Dim formBoundsColors = New FormBoundsColors

        Using bmp As Bitmap = New Bitmap(1, 1)

            Using graphics As Graphics = graphics.FromImage(bmp)
                Dim colorBounds As Rectangle = New Rectangle(0, 0, 1, 1)
                colorBounds.X = Bounds.X - 1
                colorBounds.Y = Bounds.Y
                graphics.CopyFromScreen(colorBounds.Location, Point.Empty,
               colorBounds.Size)
                formBoundsColors.TopLeftColor = bmp.GetPixel(0, 0)
                colorBounds.X = Bounds.Right
                colorBounds.Y = Bounds.Y
                graphics.CopyFromScreen(colorBounds.Location, Point.Empty,
               colorBounds.Size)
                formBoundsColors.TopRightColor = bmp.GetPixel(0, 0)
                colorBounds.X = Bounds.X
                colorBounds.Y = Bounds.Bottom
                graphics.CopyFromScreen(colorBounds.Location, Point.Empty,
               colorBounds.Size)
                formBoundsColors.BottomLeftColor = bmp.GetPixel(0, 0)
                colorBounds.X = Bounds.Right
                colorBounds.Y = Bounds.Bottom
                graphics.CopyFromScreen(colorBounds.Location, Point.Empty,
               colorBounds.Size)
                formBoundsColors.BottomRightColor = bmp.GetPixel(0, 0)
            End Using
        End Using

        Return formBoundsColors
    End Function

    ''' <summary>
    ''' Paints in a fixed order: the outline in the sampled top-left colour, then the region and
    ''' border, because the latter leaves a scaling transform on e.Graphics.
    ''' </summary>
    Private Sub Sesion_Paint(
    sender As Object,
    e As PaintEventArgs
) Handles Me.Paint
        e.Graphics.SmoothingMode =
    Drawing2D.SmoothingMode.AntiAlias
        Dim clientRectangle As Rectangle = Me.ClientRectangle
        Dim middleHorizontal As Integer = CInt(clientRectangle.Width / 2)
        Dim middleVertical As Integer = CInt(clientRectangle.Height / 2)
        Dim formBoundsColors = GetFormBoundsColors()
        DrawPath(clientRectangle, e.Graphics,
     formBoundsColors.TopLeftColor)
        FormRegionAndBorder(Me, borderRadius, e.Graphics, borderColor, borderSize)

    End Sub
    ''' <summary>
    ''' Three checks in sequence, each stopping with a message: the company name must exist in
    ''' Empresas, this PC's name must have a SUCURSAL row for that company, and UserModel.LOGIN must
    ''' accept the credentials. Only then is Form1 shown and this form hidden. Fields of dr are read
    ''' straight after HasRows, with no Read call in this method.
    ''' </summary>
    Public Sub sesionini()
        Dim conexion As New Conexion
        ' Doubling single quotes keeps a name that contains an apostrophe inside the SQL string
        ' literal.
        conexion.consultatext("SELECT * FROM Empresas where EmpresaNombre = '" + Replace(ComboBox1.Text, "'", "''") + "'")
        If conexion.dr.HasRows Then
            Dim idempresa As String = conexion.dr.Item("EmpresaId").ToString
            Dim rucempresa As String = conexion.dr.Item("EmpresaRuc").ToString
            ' The same Conexion object is reused for the SUCURSAL query, so its connection is
            ' closed between the two queries.
            conexion.conexion.Close()
            ' Registration is per machine: SUCURSAL must hold this computer's name as ID_PC for
            ' the company's id.
            Dim pc As String = My.Computer.Name

            conexion.consultatext("SELECT * FROM SUCURSAL where ID_EMPRESA = '" + Replace(idempresa, "'", "''") + "' and ID_PC = '" + Replace(pc, "'", "''") + "'")
            Dim registrado As Integer = 0
            Dim sucursal As String = ""
            If conexion.dr.HasRows Then
                sucursal = conexion.dr.Item("sucursal").ToString
                registrado = 1
            Else
                MessageBox.Show("Este computador no está registrado en esta empresa")
                registrado = 0
            End If

            conexion.conexion.Close()
            If registrado = 1 Then

                Dim usuario As New Domain.UserModel
                ' The company id is passed so the credentials are checked within the chosen
                ' company only.
                If usuario.LOGIN(User.Text, Pass.Text, idempresa) Then

                    Form1.Show()

                    ' Form1's labels receive the RUC, the company name and the branch after it is
                    ' shown.
                    Form1.Label5.Text = rucempresa
                    Form1.Label6.Text = ComboBox1.Text
                    Form1.Label17.Text = sucursal
                    AddHandler Form1.FormClosed, AddressOf logout
                    Me.Hide()



                Else

                    ' Puts both labels back at their resting spots, (96,98) and (134,155), with a
                    ' white background. These are 21 pixels below the raised spots that the click
                    ' handlers animate to.
                    User.Clear()
                    Pass.Clear()
                    Label4.Location = New Point(96, 98)
                    Label4.BackColor = Color.White
                    Label7.Location = New Point(134, 155)
                    Label7.BackColor = Color.White
                    User.Focus()
                    MessageBox.Show("Clave o usuario incorrecto de la empresa")
                End If
            End If
        Else
            MessageBox.Show("No se encontró la empresa seleccionada.")
            ' The connection is closed on this path too, since the earlier Close only runs when
            ' the company was found.
            conexion.conexion.Close()
        End If
    End Sub
    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        sesionini()

    End Sub
    ''' <summary>
    ''' The curvature of 5 is the arc's bounding square, so each corner has a radius of 2.5 pixels.
    ''' The border is drawn on the full rectangle and then cut by the Region set at the end, which
    ''' applies to later paints.
    ''' </summary>
    Private Sub IconButton1_Paint(sender As Object, e As PaintEventArgs) Handles IconButton1.Paint
        ' Obtener el rectángulo de la forma del botón
        Dim rect As Rectangle = IconButton1.ClientRectangle

        ' Establecer la cantidad de curvatura deseada
        Dim curvature As Integer = 5

        ' Crear un GraphicsPath para dibujar la forma del botón con esquinas curvas
        Dim path As New Drawing2D.GraphicsPath()
        path.AddArc(rect.Left, rect.Top, curvature, curvature, 180, 90) ' Esquina superior izquierda
        path.AddArc(rect.Right - curvature, rect.Top, curvature, curvature, 270, 90) ' Esquina superior derecha
        path.AddArc(rect.Right - curvature, rect.Bottom - curvature, curvature, curvature, 0, 90) ' Esquina inferior derecha
        path.AddArc(rect.Left, rect.Bottom - curvature, curvature, curvature, 90, 90) ' Esquina inferior izquierda
        path.CloseAllFigures()

        ' Dibujar el borde del botón
        ControlPaint.DrawBorder(e.Graphics, rect, Color.Black, ButtonBorderStyle.Solid)

        ' Establecer la región del botón utilizando el GraphicsPath
        IconButton1.Region = New Region(path)
    End Sub
    ''' <summary>
    ''' Same shape as IconButton1_Paint, so changes to one button's look should be made to both.
    ''' </summary>
    Private Sub IconButton2_Paint(sender As Object, e As PaintEventArgs) Handles IconButton2.Paint
        ' Obtener el rectángulo de la forma del botón
        Dim rect As Rectangle = IconButton2.ClientRectangle

        ' Establecer la cantidad de curvatura deseada
        Dim curvature As Integer = 5

        ' Crear un GraphicsPath para dibujar la forma del botón con esquinas curvas
        Dim path As New Drawing2D.GraphicsPath()
        path.AddArc(rect.Left, rect.Top, curvature, curvature, 180, 90) ' Esquina superior izquierda
        path.AddArc(rect.Right - curvature, rect.Top, curvature, curvature, 270, 90) ' Esquina superior derecha
        path.AddArc(rect.Right - curvature, rect.Bottom - curvature, curvature, curvature, 0, 90) ' Esquina inferior derecha
        path.AddArc(rect.Left, rect.Bottom - curvature, curvature, curvature, 90, 90) ' Esquina inferior izquierda
        path.CloseAllFigures()

        ' Dibujar el borde del botón
        ControlPaint.DrawBorder(e.Graphics, rect, Color.Black, ButtonBorderStyle.Solid)

        ' Establecer la región del botón utilizando el GraphicsPath
        IconButton2.Region = New Region(path)
    End Sub
    ''' <summary>
    ''' The registration form is shown and this one only hidden, not closed.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Registarse.Show()
        Me.Hide()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Recupera_clave.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Closes the sign-in form itself.
    ''' </summary>
    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared by the selection handler and Pass_KeyDown. While either is working, a second entry
    ''' into either is skipped, for example events raised while one of their message boxes is open.
    ''' </summary>
    Private isHandlingEvent As Boolean = False

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' SelectedIndex -1 means nothing is selected.
        If Not isHandlingEvent AndAlso ComboBox1.SelectedIndex <> -1 Then
            isHandlingEvent = True
            Dim connectionString As String

            ' The Empresa row gives the server (column user_yes_no), the database and the
            ' remaining connection text. For example, PC1, DB and Integrated Security=True give
            ' Data Source=PC1\SQLEXPRESS;Initial Catalog=DB;Integrated Security=True.
            conexion_empres.consultatext("SELECT * FROM Empresa WHERE Nombre_empresa = '" + Replace(ComboBox1.Text, "'", "''") + "'")
            Dim servidor As String = conexion_empres.dr.Item("user_yes_no").ToString
            Dim baseDatos As String = conexion_empres.dr.Item("base_de_datos").ToString
            Dim userEspecifica As String = conexion_empres.dr.Item("user_especifica").ToString
            Dim cadenaEmpresa As String = "Data Source=" + servidor + "\SQLEXPRESS;Initial Catalog=" + baseDatos + ";" + userEspecifica
            conexion_empres.conexion.Close()
            connectionString = cadenaEmpresa
            Dim query As String = "SELECT EmpresaId, EmpresaActividadeconomica FROM Empresas WHERE EmpresaNombre = @EmpresaNombre"

            ' The company database is reached through its own SqlConnection, with a parameterised
            ' name, rather than through conexion_empres.
            Using connection As New SqlConnection(connectionString)
                Dim command As New SqlCommand(query, connection)
                command.Parameters.AddWithValue("@EmpresaNombre", ComboBox1.Text)

                Try
                    connection.Open()

                    Dim empresaid As Integer = -1 ' Valor predeterminado si no se encuentra la empresa.

                    ' The first reader must be disposed before the second command runs, because a
                    ' SqlConnection allows only one open reader unless multiple active result sets
                    ' are enabled.
                    Using reader As SqlDataReader = command.ExecuteReader()
                        If reader.HasRows Then
                            reader.Read()
                            empresaid = Convert.ToInt32(reader("EmpresaId"))
                            ivaempresa = reader("EmpresaActividadeconomica").ToString
                            ' The comparison is numeric, so "0" and "0.00" both become "15", as do
                            ' empty and non-numeric text.
                            If Not IsNumeric(ivaempresa) OrElse ivaempresa = 0 Then ivaempresa = "15"
                        Else
                            ' The guard is reset before Return. Finally and Using still close the
                            ' connection, but VN_EM.txt is left unchanged and User is not focused
                            ' on this path.
                            MessageBox.Show("No se encontró la empresa seleccionada.")
                            isHandlingEvent = False
                            Return
                        End If
                    End Using

                    ' Ahora, realiza una consulta para obtener los datos de facturación electrónica relacionados con la empresa seleccionada.
                    Dim facturaElectronicaQuery As String = "SELECT Dfeimagen FROM Tbdatosfacturacionelectronicas WHERE Id = @EmpresaID"
                    Dim facturaElectronicaCommand As New SqlCommand(facturaElectronicaQuery, connection)

                    facturaElectronicaCommand.Parameters.AddWithValue("@EmpresaID", empresaid)

                    ' Dfeimagen holds either the text no, which clears the logo, or a file path.
                    ' Image.FromFile keeps that file open while the image is in use.
                    Using facturaElectronicaReader As SqlDataReader = facturaElectronicaCommand.ExecuteReader()
                        If facturaElectronicaReader.HasRows Then
                            facturaElectronicaReader.Read()
                            Dim DFE_RUTAIMG As String = facturaElectronicaReader("Dfeimagen").ToString()

                            If DFE_RUTAIMG = "no" Then
                                PictureBox1.Image = Nothing
                            Else
                                If System.IO.File.Exists(DFE_RUTAIMG) Then
                                    PictureBox1.Image = Image.FromFile(DFE_RUTAIMG)
                                Else
                                    MessageBox.Show("La ruta de la imagen no existe: " & DFE_RUTAIMG)
                                End If
                            End If
                        Else
                            MessageBox.Show("No se encontraron datos de facturación electrónica para la empresa seleccionada.")
                        End If
                    End Using

                Catch ex As Exception
                    ' The user sees the error; the VN_EM.txt file below is still rewritten.
                    MessageBox.Show("Error: " & ex.Message)
                Finally
                    connection.Close()
                End Try
            End Using

            ' VN_EM.txt in the company folder ends up holding exactly the connection string of the
            ' chosen company.
            If File.Exists("C:\" + conexion_empres.carpeta + "\VN_EM.txt") Then
                My.Computer.FileSystem.DeleteFile("C:\" + conexion_empres.carpeta + "\VN_EM.txt")
            End If
            Dim rutaVnEm As String = "C:\" + conexion_empres.carpeta + "\VN_EM.txt"

            Dim archivo As FileStream = File.Create(rutaVnEm)
            ' GetBytes returns only the encoded characters, without the preamble, so the file
            ' holds bare UTF-8 text even with the True flag.
            Dim bytes As Byte() = (New UTF8Encoding(True)).GetBytes(cadenaEmpresa)
            archivo.Write(bytes, 0, bytes.Length)
            archivo.Close()
            isHandlingEvent = False
        End If
        ' Focus returns to the user box after every selection change, including ones the guard
        ' skipped.
        User.Focus()
    End Sub
    ''' <summary>
    ''' Lists every Nombre_empresa from the Empresa table in ComboBox1.
    ''' </summary>
    Sub cargaempres()
        conexion_empres.consultacombo("SELECT Nombre_empresa FROM Empresa", ComboBox1, "Nombre_empresa")
        conexion_empres.conexion.Close()
    End Sub
    ''' <summary>
    ''' Writes VN_EM.txt the same way as the selection handler, but skips the company id, IVA and
    ''' logo lookups.
    ''' </summary>
    Sub seleccionempresa()
        If File.Exists("C:\" + conexion_empres.carpeta + "\VN_EM.txt") Then
            My.Computer.FileSystem.DeleteFile("C:\" + conexion_empres.carpeta + "\VN_EM.txt")
        End If
        conexion_empres.consultatext("SELECT * FROM Empresa where Nombre_empresa = '" + Replace(ComboBox1.Text, "'", "''") + "'")
        Dim servidor As String = conexion_empres.dr.Item("user_yes_no").ToString
        Dim baseDatos As String = conexion_empres.dr.Item("base_de_datos").ToString
        Dim userEspecifica As String = conexion_empres.dr.Item("user_especifica").ToString
        Dim cadenaEmpresa As String = "Data Source=" + servidor + "\SQLEXPRESS;Initial Catalog=" + baseDatos + ";" + userEspecifica

        Dim rutaVnEm As String = "C:\" + conexion_empres.carpeta + "\VN_EM.txt"

        Dim archivo As FileStream = File.Create(rutaVnEm)
        Dim bytes As Byte() = (New UTF8Encoding(True)).GetBytes(cadenaEmpresa)
        archivo.Write(bytes, 0, bytes.Length)
        archivo.Close()
        conexion_empres.conexion.Close()

    End Sub
    Private Sub ComboBox1_Click(sender As Object, e As EventArgs) Handles ComboBox1.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Form2.Show()
    End Sub
    ''' <summary>
    ''' Integer version of GetRoundedPath. For radius 10 each corner arc fits a 20x20 square.
    ''' </summary>
    Private Function GetRoundedRectPath(rect As Rectangle, radius As Integer) As System.Drawing.Drawing2D.GraphicsPath
        Dim path As New System.Drawing.Drawing2D.GraphicsPath()
        Dim diameter As Integer = radius * 2

        path.StartFigure()
        path.AddArc(rect.X, rect.Y, diameter, diameter, 180, 90)
        path.AddArc(rect.Right - diameter, rect.Y, diameter, diameter, 270, 90)
        path.AddArc(rect.Right - diameter, rect.Bottom - diameter, diameter, diameter, 0, 90)
        path.AddArc(rect.X, rect.Bottom - diameter, diameter, diameter, 90, 90)
        path.CloseFigure()

        Return path
    End Function
    ''' <summary>
    ''' Only one animation exists at a time. Each handler sets labelasigna and its target, then
    ''' starts Timer1, so a new request redirects the timer and the previous label stays wherever it
    ''' had reached.
    ''' </summary>
    Private targetLocation As Point
    Private labelasigna As Label
    Private stepSize As Integer = 1
    ''' <summary>
    ''' Raises the password label from 155 to 134.
    ''' </summary>
    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        targetLocation = New Point(134, 134)
        labelasigna = Label7

        Timer1.Start()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        targetLocation = New Point(96, 77)
        labelasigna = Label4
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Any non-empty text raises Label4 to 77. Clearing the box does not lower it.
    ''' </summary>
    Private Sub User_TextChanged(sender As Object, e As EventArgs) Handles User.TextChanged
        If User.Text = vbNullString Then

            Exit Sub
        Else
            targetLocation = New Point(96, 77)
            labelasigna = Label4
            Timer1.Start()
        End If

    End Sub

    ''' <summary>
    ''' Raises Label4 from 98 to 77. When Pass is empty, the target is then set to Label7's resting
    ''' point (134,155).
    ''' </summary>
    Private Sub User_Click(sender As Object, e As EventArgs) Handles User.Click
        targetLocation = New Point(96, 77)
        labelasigna = Label4
        Timer1.Start()
        If Pass.Text = vbNullString Then
            targetLocation = New Point(134, 155)
            labelasigna = Label7
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the password box. Handled stops the key from reaching the single-line box.
    ''' </summary>
    Private Sub User_KeyPress(sender As Object, e As KeyPressEventArgs) Handles User.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Pass.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Raises Label7 only when User already holds text.
    ''' </summary>
    Private Sub Pass_TextChanged(sender As Object, e As EventArgs) Handles Pass.TextChanged
        If User.Text = vbNullString Then

            Exit Sub
        Else
            targetLocation = New Point(134, 134)
            labelasigna = Label7
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Raises Label7 to 134. When User is empty, the target is then set to Label4's resting point
    ''' (96,98).
    ''' </summary>
    Private Sub Pass_Click(sender As Object, e As EventArgs) Handles Pass.Click
        targetLocation = New Point(134, 134)
        labelasigna = Label7
        Timer1.Start()
        If User.Text = vbNullString Then
            targetLocation = New Point(96, 98)
            labelasigna = Label4
            Timer1.Start()

        End If
    End Sub

    ''' <summary>
    ''' Enter submits the login. The guard makes a second Enter pressed while sesionini is still
    ''' running, for example during its message box, do nothing.
    ''' </summary>
    Private Sub Pass_KeyDown(sender As Object, e As KeyEventArgs) Handles Pass.KeyDown
        If Not isHandlingEvent Then
            isHandlingEvent = True
            If e.KeyCode = Keys.Enter Then
                sesionini()

            End If
            isHandlingEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Moves only Y, by stepSize (1) per tick, clamped at the target; X never changes because each
    ''' target shares its label's X. Near the midpoint the background switches. For Label4 going
    ''' 98→77, (98+77)/2 = 87.5 rounds to 88, so it turns Transparent at Y 89 and arrives after 21
    ''' ticks.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If labelasigna.Location <> targetLocation Then
            Dim currentX As Integer = labelasigna.Location.X
            Dim currentY As Integer = labelasigna.Location.Y
            Dim middleX As Integer = (labelasigna.Location.X + targetLocation.X) / 2
            Dim middleY As Integer = (labelasigna.Location.Y + targetLocation.Y) / 2
            Dim middlePoint As New Point(middleX, middleY)

            ' Moving down turns the label White near the midpoint, and moving up turns it
            ' Transparent.
            If labelasigna.Location.Y < targetLocation.Y Then
                currentY += stepSize
                If currentY > targetLocation.Y Then
                    currentY = targetLocation.Y
                End If

                If (currentX = middleX) Or (currentX = (middleX + 1)) Or (currentX = (middleX - 1)) Then
                    If currentY = middleY Or currentY = (middleY + 1) Or currentY = (middleY - 1) Then
                        labelasigna.BackColor = Color.White
                    End If
                End If

            ElseIf labelasigna.Location.Y > targetLocation.Y Then
                currentY -= stepSize
                If currentY < targetLocation.Y Then
                    currentY = targetLocation.Y
                End If

                If (currentX = middleX) Or (currentX = (middleX + 1)) Or (currentX = (middleX - 1)) Then
                    If currentY = middleY Or currentY = (middleY + 1) Or currentY = (middleY - 1) Then
                        labelasigna.BackColor = Color.Transparent
                    End If
                End If
            End If

            labelasigna.Location = New Point(currentX, currentY)

        ElseIf labelasigna.Location = targetLocation Then
            ' The tick after arrival stops the timer.
            Timer1.Stop()

        End If

    End Sub
    ''' <summary>
    ''' Rounds the picture box using its size at the time of the call, so later resizing does not
    ''' update the shape. The radius of 20 from Load gives 40x40 corner squares joined by straight
    ''' lines.
    ''' </summary>
    Private Sub RoundPictureBoxCorners(pictureBox As PictureBox, cornerRadius As Integer)
        Dim path As New System.Drawing.Drawing2D.GraphicsPath()
        path.StartFigure()
        path.AddArc(New Rectangle(0, 0, cornerRadius * 2, cornerRadius * 2), 180, 90)
        path.AddLine(cornerRadius, 0, pictureBox.Width - cornerRadius, 0)
        path.AddArc(New Rectangle(pictureBox.Width - cornerRadius * 2, 0, cornerRadius * 2, cornerRadius * 2), -90, 90)
        path.AddLine(pictureBox.Width, cornerRadius, pictureBox.Width, pictureBox.Height - cornerRadius)
        path.AddArc(New Rectangle(pictureBox.Width - cornerRadius * 2, pictureBox.Height - cornerRadius * 2, cornerRadius * 2, cornerRadius * 2), 0, 90)
        path.AddLine(pictureBox.Width - cornerRadius, pictureBox.Height, cornerRadius, pictureBox.Height)
        path.AddArc(New Rectangle(0, pictureBox.Height - cornerRadius * 2, cornerRadius * 2, cornerRadius * 2), 90, 90)
        path.CloseFigure()

        pictureBox.Region = New System.Drawing.Region(path)
    End Sub

    ''' <summary>
    ''' Both buttons turn LightBlue on hover and SeaShell on leave, whatever colour the designer
    ''' set.
    ''' </summary>
    Private Sub IconButton1_MouseEnter(sender As Object, e As EventArgs) Handles IconButton1.MouseEnter
        Me.IconButton1.BackColor = Color.LightBlue ' Cambia este color al que desees
    End Sub

    Private Sub IconButton1_MouseLeave(sender As Object, e As EventArgs) Handles IconButton1.MouseLeave
        Me.IconButton1.BackColor = Color.SeaShell ' Cambia este color al que desees
    End Sub

    Private Sub IconButton2_MouseLeave(sender As Object, e As EventArgs) Handles IconButton2.MouseLeave
        Me.IconButton2.BackColor = Color.SeaShell ' Cambia este color al que desees
    End Sub

    Private Sub IconButton2_MouseEnter(sender As Object, e As EventArgs) Handles IconButton2.MouseEnter
        Me.IconButton2.BackColor = Color.LightBlue ' Cambia este color al que desees
    End Sub

End Class
