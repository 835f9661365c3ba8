''' <summary>
''' Picks the existing company whose products a new company copies. Herramientas reads what it
''' leaves: the texts in Label2 and Label3, and the source database name in Label4.
''' </summary>
Public Class Respaldoempresa
    Dim conexion_empres As New Conexion_empresa

    Private Sub Respaldoempresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        conexion_empres.consultacombo("SELECT Nombre_empresa FROM Empresa", ComboBox1, "Nombre_empresa")
        conexion_empres.conexion.Close()
    End Sub

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        If ComboBox1.Text = "" Then
            MessageBox.Show("Seleccione una empresa")
            Return
        End If
        conexion_empres.consultatext("SELECT * FROM Empresa where Nombre_empresa = '" & ComboBox1.Text.Replace("'", "''") & "'")
        Label2.Text = "Productos copiados de: " & ComboBox1.Text
        Label3.Text = "Base de datos: " & conexion_empres.dr.Item("base_de_datos").ToString()
        Label4.Text = conexion_empres.dr.Item("base_de_datos").ToString()
        conexion_empres.conexion.Close()
        Me.Close()
    End Sub

    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        Me.Close()
    End Sub

End Class
