''' <summary>
''' Exports one sale or note receipt as a PDF in a chosen paper size. The accept button copies the
''' receipt number from Label3, along with table names picked by Form1's radio buttons, into all
''' three generators. It then calls mostrar or mostrar2 on the generator matching ComboBox1, chosen
''' by CheckBox1. The form closes on every path except an empty format.
''' </summary>
Public Class visualimpresionfact
    ''' <summary>
    ''' All three generators live as long as the form, and each gets the same four fields before any
    ''' one of them is used.
    ''' </summary>
    Dim pdf58 As New PDF58mm
    Dim pdf80 As New PDF80mm
    Dim pdfA4 As New PDFA4
    Private Sub IconButton2_Click(sender As Object, e As EventArgs) Handles IconButton2.Click
        Me.Close()
    End Sub

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click

        ' With no format chosen, the method returns before Me.Close(), so the form stays open for
        ' another try.
        If ComboBox1.Text Is vbNullString Or ComboBox1.Text = "" Then
            MessageBox.Show("Seleccione un formato de hoja")
            Return
        Else
            ' If neither radio button is checked, no fields are set, and the generators keep
            ' whatever values they already hold.
            If Form1.RadioButton5.Checked = True Then
                pdf58.dato = Label3.Text
                pdf58.datocolumna = "ComprobantevNumero"
                pdf58.datotabla = "ComprobanteVenta"
                pdf58.Detalle_v_n = "DetalleVenta"
                pdf80.dato = Label3.Text
                pdf80.datocolumna = "ComprobantevNumero"
                pdf80.datotabla = "ComprobanteVenta"
                pdf80.Detalle_v_n = "DetalleVenta"
                pdfA4.dato = Label3.Text
                pdfA4.datocolumna = "ComprobantevNumero"
                pdfA4.datotabla = "ComprobanteVenta"
                pdfA4.Detalle_v_n = "DetalleVenta"
            ElseIf Form1.RadioButton2.Checked = True Then
                pdf58.dato = Label3.Text
                pdf58.datocolumna = "ComprobantevNumero"
                pdf58.datotabla = "ComprobanteNota"
                pdf58.Detalle_v_n = "DetalleNota"
                pdf80.dato = Label3.Text
                pdf80.datocolumna = "ComprobantevNumero"
                pdf80.datotabla = "ComprobanteNota"
                pdf80.Detalle_v_n = "DetalleNota"
                pdfA4.dato = Label3.Text
                pdfA4.datocolumna = "ComprobantevNumero"
                pdfA4.datotabla = "ComprobanteNota"
                pdfA4.Detalle_v_n = "DetalleNota"
            End If

            ' The format must match an item's text exactly; CheckBox1 checked calls mostrar,
            ' unchecked calls mostrar2. For example, "Formato A4" with the box unchecked runs
            ' pdfA4.mostrar2(), and an unmatched text calls nothing, though the form still closes.
            If ComboBox1.Text = "Formato 58mm Impresion mini" And CheckBox1.Checked = True Then
                pdf58.mostrar()
            ElseIf ComboBox1.Text = "Formato 80mm Impresion mini standar" And CheckBox1.Checked = True Then
                pdf80.mostrar()
            ElseIf ComboBox1.Text = "Formato A4" And CheckBox1.Checked = True Then
                pdfA4.mostrar()
            ElseIf ComboBox1.Text = "Formato 58mm Impresion mini" And CheckBox1.Checked = False Then
                pdf58.mostrar2()
            ElseIf ComboBox1.Text = "Formato 80mm Impresion mini standar" And CheckBox1.Checked = False Then
                pdf80.mostrar2()
            ElseIf ComboBox1.Text = "Formato A4" And CheckBox1.Checked = False Then
                pdfA4.mostrar2()
            End If

        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each tick disposes the form, so a running timer ends it.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        MyBase.Dispose()
    End Sub

    Private Sub visualimpresionfact_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
