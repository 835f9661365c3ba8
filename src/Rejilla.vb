Imports System.ComponentModel

''' <summary>
''' A DataGridView that behaves under Mono as the program expects it to on Windows, in the two
''' places where Mono's differs: typing into the new row and showing pictures.
''' </summary>
Public Class Rejilla
    Inherits DataGridView

    ''' <summary>
    ''' Typing into the grid's new row makes it a real row, and the CellEndEdit handlers fill and check
    ''' that row. Mono turns the new row into a real row only after raising CellEndEdit, so for that
    ''' row the event is raised once it is real.
    ''' </summary>
    Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
        If e.RowIndex = NewRowIndex Then
            BeginInvoke(New Action(Of DataGridViewCellEventArgs)(AddressOf TerminarEdicion), e)
        Else
            TerminarEdicion(e)
        End If
    End Sub

    Private Sub TerminarEdicion(e As DataGridViewCellEventArgs)
        MyBase.OnCellEndEdit(e)
    End Sub

    ''' <summary>
    ''' Mono makes no column for a field of picture bytes; Windows makes an image column in the
    ''' field's place. Pictures put into such a cell are kept as their bytes, as Windows keeps them.
    ''' </summary>
    Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
        MyBase.OnDataSourceChanged(e)
        Dim lista = If(TypeOf DataSource Is IListSource, DirectCast(DataSource, IListSource).GetList(), DataSource)
        If Not TypeOf lista Is ITypedList OrElse Not AutoGenerateColumns Then Return
        Dim libres = Columns.Cast(Of DataGridViewColumn)().Count(Function(c) c.DataPropertyName = "")
        Dim campos = DirectCast(lista, ITypedList).GetItemProperties(Nothing)
        For i = 0 To campos.Count - 1
            Dim campo = campos(i)
            If campo.PropertyType Is GetType(Byte()) AndAlso Not Columns.Contains(campo.Name) Then
                Dim columna As New DataGridViewImageColumn With {.Name = campo.Name, .HeaderText = campo.Name, .DataPropertyName = campo.Name}
                columna.CellTemplate = New CeldaImagen()
                Columns.Insert(Math.Min(libres + i, Columns.Count), columna)
            End If
        Next
    End Sub

    Private Class CeldaImagen
        Inherits DataGridViewImageCell

        Protected Overrides Function SetValue(rowIndex As Integer, value As Object) As Boolean
            If TypeOf value Is Image Then value = New ImageConverter().ConvertTo(value, GetType(Byte()))
            Return MyBase.SetValue(rowIndex, value)
        End Function
    End Class

End Class
