''' <summary>
''' The controls of this search window are built in InitializeComponent. Crearfac's "Buscar
''' producto" opens it to add products to the open document.
''' </summary>
Public Class Busqueda_produc
    Dim conexion As New Conexion

    Private Sub Busqueda_produc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sales and notes list only active products; purchases list every product.
        Dim estado As String = If(Form1.RadioButton6.Checked, "", " where ProductoEstado = 'act'")
        conexion.consulta("select ProductoCod, ProductoDescripcion, ProductoPrecio1, ProductoCantidad from Productos" & estado & " ORDER BY ProductoDescripcion ASC")
        DataGridView1.DataSource = conexion.dv
        conexion.conexion.Close()
        DataGridView1.AllowUserToAddRows = False
    End Sub

    Private Sub MetroTextBox1_TextChanged(sender As Object, e As EventArgs) Handles MetroTextBox1.TextChanged
        ' Apostrophes are doubled and brackets, * and % taken literally, so the text cannot break the filter expression.
        Me.conexion.dv.RowFilter = String.Format("ProductoCod Like '%{0}%' OR ProductoDescripcion Like '%{0}%'", System.Text.RegularExpressions.Regex.Replace(MetroTextBox1.Text, "[\[\]*%]", "[$0]").Replace("'", "''"))
    End Sub

    ''' <summary>Adds the selected product to the open document; the window stays open for the next one.</summary>
    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        Dim documento As Crearfac = Application.OpenForms("Crearfac")
        Dim codigo As String = Me.DataGridView1.CurrentRow.Cells(0).Value.ToString()
        Dim fila As Integer = documento.DataGridView1.Rows.Add(codigo)
        documento.rellenarFila(codigo, fila)
        documento.calculo()
    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        Me.Close()
    End Sub
End Class
