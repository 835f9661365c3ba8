''' <summary>
''' The grid of Crearfac's product rows. Typing into the grid's new row makes it a real row, and the
''' CellEndEdit handlers fill and check that row. Mono turns the new row into a real row only after
''' raising CellEndEdit, so for that row the event is raised once it is real, as on Windows.
''' </summary>
Public Class RejillaDetalle
    Inherits DataGridView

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

End Class
