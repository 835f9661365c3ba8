''' <summary>
''' The controls of this search window are built in InitializeComponent.
''' </summary>
Public Class Busqueda_produc

    Private Sub Busqueda_produc_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
