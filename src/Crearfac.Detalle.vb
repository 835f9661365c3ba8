' Handles the product lines of an invoice grid: when a cell edit ends, the row is looked up in the
' Productos table, either by code from column 0 or by description from any other column. The
' lookup fills price, discount, IVA and cost columns according to the MetroComboBox2 price list or
' the RadioButton6 mode on Form1. Decimal points are then turned into commas and calculo
' recomputes line totals, tax bases and invoice totals into TextBox5 and TextBox8 to TextBox12.
' Both lookups call conexion.consulta before filling through conexion.da, and each lookup replaces
' conexion.ds. The grid's editing TextBox gets a quantity keypress filter and per-column
' autocomplete.
Imports System.Windows
Imports Domain
Imports MetroFramework
Imports MySql.Data.MySqlClient

Partial Public Class Crearfac
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills row indiceFila from the product whose ProductoCod equals valor. The query's columns
    ''' are read by index: 0 code, 1 description, 2 a literal 1 used as quantity, 3 to 5 the three
    ''' prices, 6 a literal 0 used as discount, 7 IVA and 8 cost. The row changes only when exactly
    ''' one product matches, so no match or several matches leave it as typed.
    ''' </summary>
    Sub rellenarFila(ByVal valor As String, ByVal indiceFila As Integer)
        ' EscapeString runs before valor is placed inside the single quotes, so a quote in the
        ' typed code does not end the literal.
        conexion.consulta("SELECT ProductoCod, ProductoDescripcion, '1', ProductoPrecio1, ProductoPrecio2, ProductoPrecio3, '0', ProductoIva, ProductoCosto FROM Productos WHERE ProductoCod = '" & MySqlHelper.EscapeString(valor) & "'")
        ' A fresh DataSet makes Tables(0) this lookup's result rather than a table left by an
        ' earlier lookup.
        conexion.ds = New DataSet
        Try

            conexion.da.Fill(conexion.ds)
            Dim dataTable As DataTable = conexion.ds.Tables(0)

            'Comprobamos que obtenga algún valor
            If dataTable.Rows.Count = 1 Then
                'Rellenamos los campos del formulario con los datos obtenidos
                DataGridView1.Rows(indiceFila).Cells(1).Value = Convert.ToString(dataTable.Rows(0)(1))
                ' Column 2 gets the literal 1 from the query, so each successful lookup resets the
                ' quantity to 1.
                DataGridView1.Rows(indiceFila).Cells(2).Value = Convert.ToString(dataTable.Rows(0)(2))

                ' The price list is chosen by exact combo text: "Precio 1", "Precio 2" or "Precio
                ' 3" put that price in column 3, 0 in column 4 and the IVA in column 6. With any
                ' other text, only RadioButton6 mode fills more than columns 1 and 2.
                If MetroComboBox2.Text = "Precio 1" Then
                    DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(3))
                    DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(6))
                    DataGridView1.Rows(indiceFila).Cells(6).Value = Convert.ToString(dataTable.Rows(0)(7))
                ElseIf MetroComboBox2.Text = "Precio 2" Then
                    DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(4))
                    DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(6))
                    DataGridView1.Rows(indiceFila).Cells(6).Value = Convert.ToString(dataTable.Rows(0)(7))
                Else
                    If MetroComboBox2.Text = "Precio 3" Then
                        DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(5))
                        DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(6))
                        DataGridView1.Rows(indiceFila).Cells(6).Value = Convert.ToString(dataTable.Rows(0)(7))
                    Else

                        If Form1.RadioButton6.Checked = True Then
                            ' In RadioButton6 mode column 3 holds the cost and columns 4, 5 and 7
                            ' keep the three sale prices, so calculo multiplies quantity by cost
                            ' and subtracts no discount.
                            DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(8))

                            'mod costo
                            DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(3))
                            DataGridView1.Rows(indiceFila).Cells(5).Value = Convert.ToString(dataTable.Rows(0)(4))
                            DataGridView1.Rows(indiceFila).Cells(7).Value = Convert.ToString(dataTable.Rows(0)(5))

                        End If

                    End If

                End If

            End If
        Catch ex As Exception

            ' Any failure in the query, fill or cell writes is reported here and the row keeps
            ' whatever was written before the failure.
            MessageBox.Show("Se produjo un error : " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Same as rellenarFila but matched on ProductoDescripcion; it writes the code into column 0
    ''' and leaves the typed description in column 1. A description shared by two products returns
    ''' two rows, so nothing is filled.
    ''' </summary>
    Sub rellenarFila2(ByVal valor As String, ByVal indiceFila As Integer)
        conexion.consulta("SELECT ProductoCod, ProductoDescripcion, '1', ProductoPrecio1, ProductoPrecio2, ProductoPrecio3, '0', ProductoIva, ProductoCosto FROM Productos WHERE ProductoDescripcion = '" & MySqlHelper.EscapeString(valor) & "'")
        conexion.ds = New DataSet
        Try

            conexion.da.Fill(conexion.ds)
            Dim dataTable As DataTable = conexion.ds.Tables(0)

            'Comprobamos que obtenga algún valor
            If dataTable.Rows.Count = 1 Then
                'Rellenamos los campos del formulario con los datos obtenidos
                DataGridView1.Rows(indiceFila).Cells(0).Value = Convert.ToString(dataTable.Rows(0)(0))

                DataGridView1.Rows(indiceFila).Cells(2).Value = Convert.ToString(dataTable.Rows(0)(2))

                If MetroComboBox2.Text = "Precio 1" Then
                    DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(3))
                    DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(6))
                    DataGridView1.Rows(indiceFila).Cells(6).Value = Convert.ToString(dataTable.Rows(0)(7))
                ElseIf MetroComboBox2.Text = "Precio 2" Then
                    DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(4))
                    DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(6))
                    DataGridView1.Rows(indiceFila).Cells(6).Value = Convert.ToString(dataTable.Rows(0)(7))
                Else
                    If MetroComboBox2.Text = "Precio 3" Then
                        DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(5))
                        DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(6))
                        DataGridView1.Rows(indiceFila).Cells(6).Value = Convert.ToString(dataTable.Rows(0)(7))
                    Else
                        If Form1.RadioButton6.Checked = True Then
                            DataGridView1.Rows(indiceFila).Cells(3).Value = Convert.ToString(dataTable.Rows(0)(8))

                            'mod costo
                            DataGridView1.Rows(indiceFila).Cells(4).Value = Convert.ToString(dataTable.Rows(0)(3))
                            DataGridView1.Rows(indiceFila).Cells(5).Value = Convert.ToString(dataTable.Rows(0)(4))
                            DataGridView1.Rows(indiceFila).Cells(7).Value = Convert.ToString(dataTable.Rows(0)(5))

                        End If
                    End If

                End If

            End If
        Catch ex As Exception

            MessageBox.Show("Se produjo un error : " & ex.Message)
        End Try
    End Sub


    Private Sub IconButton5_Click(sender As Object, e As EventArgs) Handles IconButton5.Click
        ' Shows the product search form without blocking this form.
        Busqueda_produc.Show()
    End Sub

    ''' <summary>
    ''' Runs each time a cell enters edit mode; the cast requires the editing control to be a
    ''' TextBox.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        Dim tb As TextBox = CType(e.Control, TextBox)
        'set Handler
        RemoveHandler tb.KeyPress, AddressOf validar_Keypress
        AddHandler tb.KeyPress, AddressOf validar_Keypress

        Dim index As Integer = DataGridView1.CurrentCell.ColumnIndex

        ' Column 0 suggests from autocompletar and column 1 from autocompletar2; other columns
        ' switch suggestions off, since the shared TextBox would otherwise keep the previous
        ' column's list.
        If index = 0 Then

            tb.AutoCompleteCustomSource = autocompletar()
            tb.AutoCompleteSource = AutoCompleteSource.CustomSource
            tb.AutoCompleteMode = AutoCompleteMode.Suggest

        Else
            If index = 1 Then

                tb.AutoCompleteMode = AutoCompleteMode.Suggest
                tb.AutoCompleteCustomSource = autocompletar2()
                tb.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else

                tb.AutoCompleteMode = AutoCompleteMode.None
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only column 2, the quantity, is filtered; keys in other columns keep Handled at False. VB's
    ''' And binds tighter than Or, so digits and Backspace always pass and a dot passes only when
    ''' the text has none yet: with "12" a dot is accepted, with "1.2" it is rejected.
    ''' </summary>
    Private Sub validar_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim index As Integer = DataGridView1.CurrentCell.ColumnIndex
        If index = 2 Then
            'cantidad
            Dim caracter As Char = e.KeyChar
            Dim txt As TextBox = CType(sender, TextBox)
            If Char.IsNumber(caracter) Or caracter = ChrW(Keys.Back) Or caracter = "." And Not txt.Text.Contains(".") Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Two passes: the first writes each line total into its total column, the second sorts the
    ''' line totals into the zero-rate base, the taxed base and the tax, then shows them.
    ''' </summary>
    Public Sub calculo()
        Dim filas As Integer = DataGridView1.Rows.Count - 1
        Dim total As Double
        Dim subtotal As Decimal

        Dim valor As Double
        Dim row, columnaTotal As Integer

        Dim baseIva, baseCero, totalIva, descuentoCero, descuentoIva As Decimal

        For row = 0 To filas

            ' The loop stops at the last index, so the grid's last row is never totalled; with
            ' three rows only rows 0 and 1 are.
            If (row = DataGridView1.Rows.Count - 1) Then
                Exit For
            End If

            ' columnaTotal is the column that receives the line total: 8 in RadioButton6 mode and 5
            ' in the other modes. Column 8 is what the second loop sums in RadioButton6 mode.
            If Form1.RadioButton6.Checked = True Then
                columnaTotal = 8
            Else
                columnaTotal = 5
            End If

            If Form1.RadioButton6.Checked = True Then
                valor = CDbl(DataGridView1.Item(2, row).Value) * CDbl(DataGridView1.Item(3, row).Value)
            Else

                ' The discount's dot becomes a comma before CDbl, which parses with the current
                ' culture, so under a comma-decimal culture "1.5" reads as 1.5 and not 15. An
                ' empty discount gives CDbl(Nothing) = 0. Example: quantity 2, price 3,50,
                ' discount 1 gives 6.
                If DataGridView1.Item(4, row).Value = Nothing Then
                Else
                    DataGridView1.Item(4, row).Value = DataGridView1.Item(4, row).Value.ToString().Replace(".", ",")
                End If

                valor = CDbl(DataGridView1.Item(2, row).Value) * CDbl(DataGridView1.Item(3, row).Value) - CDbl(DataGridView1.Item(4, row).Value)
            End If
            total += valor
            DataGridView1.Item(columnaTotal, row).Value = valor.ToString("F")

        Next
        ' Accumulators restart at zero so each call recomputes the totals from the whole grid.
        baseIva = 0
        baseCero = 0
        totalIva = 0
        descuentoCero = 0
        descuentoIva = 0
        subtotal = 0

        ' This pass visits every row, including the last; Convert.ToDecimal of an empty cell gives
        ' 0, so rows without a total add nothing.
        For Each fila As DataGridViewRow In DataGridView1.Rows
            If Form1.RadioButton6.Checked = True Then


                ' In this mode the combo text picks one bucket for every row. "IVA" zeroes baseCero
                ' and "Sin IVA" zeroes baseIva and the tax on each row, so only one bucket ends
                ' nonzero. Any other text leaves all three at zero.
                If MetroComboBox2.Text = "IVA" Then
                    baseIva += Convert.ToDecimal(fila.Cells(8).Value)
                    ' ivalbl.Text is converted implicitly and used as a multiplier: say column 8
                    ' is 10,00 and ivalbl holds 0,12, then the tax grows by 1,2.
                    totalIva += Convert.ToDecimal(fila.Cells(8).Value) * Form1.ivalbl.Text
                    baseCero = 0

                Else
                    If MetroComboBox2.Text = "Sin IVA" Then
                        baseCero += Convert.ToDecimal(fila.Cells(8).Value)
                        baseIva = 0
                        totalIva = 0
                    End If

                End If

            Else
                ' Rows are bucketed by the text of the IVA column: "0.00" goes to the zero base
                ' and its discount to descuentoCero, "12.00" to the taxed base; any other text
                ' adds to no bucket.
                If (fila.Cells(6).Value = "0.00") Then
                    baseCero += Convert.ToDecimal(fila.Cells(5).Value)
                    descuentoCero += Convert.ToDecimal(fila.Cells(4).Value)
                ElseIf (fila.Cells(6).Value = "12.00") Then
                    'divido para el iva
                    baseIva += Convert.ToDecimal((fila.Cells(5).Value) / Form1.lblivasubido.Text)

                    ' The line total is treated as tax-inclusive: with, say, total 112,
                    ' lblivasubido 1,12 and ivalbl 0,12, the base is 100 and the tax 12.
                    totalIva += Convert.ToDecimal(fila.Cells(5).Value / Form1.lblivasubido.Text) * Form1.ivalbl.Text
                    descuentoIva += Convert.ToDecimal(fila.Cells(4).Value)
                End If

            End If

        Next

        ' TextBox8 shows the zero base, TextBox9 the taxed base, TextBox5 the tax, TextBox10 their
        ' sum and TextBox11 the sum plus tax.
        TextBox8.Text = baseCero.ToString("F")
        TextBox9.Text = baseIva.ToString("F")
        TextBox5.Text = totalIva.ToString("F")
        subtotal = baseCero + baseIva
        TextBox10.Text = subtotal.ToString("F")
        TextBox11.Text = ((subtotal) + totalIva).ToString("F")

        ' Both discount sums come only from the non-RadioButton6 branch, so in RadioButton6 mode
        ' this shows 0,00.
        TextBox12.Text = (descuentoCero + descuentoIva).ToString("F")

    End Sub

    ''' <summary>
    ''' Marks Form1 as modified, fills the row from the edited cell, removes incomplete rows in some
    ''' modes, normalises separators and recalculates; calculo runs last so totals reflect the
    ''' lookup and any removals.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Form1.IsModified = True
        ' Only the first space-separated word of column 0 is kept, so a suggestion with text after
        ' the code still resolves to the code.
        If e.ColumnIndex = 0 Then
            Dim texto As String = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            Dim palabras() As String = texto.Split(" "c)

            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = palabras(0)
            rellenarFila(palabras(0).Trim(), e.RowIndex)
        Else
            ' Edits in any other column, quantity included, run a description lookup with that
            ' cell's text; it changes the row only when the text equals exactly one product
            ' description.
            Dim descripcion As String = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            rellenarFila2(descripcion, e.RowIndex)
        End If

        ' Label33.Text is compared to 0 as a number; when it is above 0 the cleanup below finds
        ' incomplete rows but removes none of them.
        If Form1.RadioButton5.Checked = True Or Form1.RadioButton2.Checked = True Or Form1.RadioButton8.Checked = True Or Form1.RadioButton9.Checked = True Or Form1.RadioButton10.Checked = True Or Label33.Text > 0 Then
            If DataGridView1.Rows.Count > 0 Then

                ' Iterating over a copied list lets rows be removed without disturbing the
                ' enumeration.
                For Each row As DataGridViewRow In DataGridView1.Rows.Cast(Of DataGridViewRow)().ToList()

                    If row.Cells(0).Value = Nothing Or row.Cells(1).Value = Nothing Then
                        ' The new row is kept, so the user can still add lines after a removal.
                        If row.IsNewRow = False Then

                            If Label33.Text > 0 Then
                            Else
                                DataGridView1.Rows.Remove(row)
                            End If

                        End If

                    End If

                Next

            End If

        End If


        ' Dots become commas in the price columns of each row except the last, so calculo's CDbl
        ' reads them as decimals under a comma-decimal culture. RadioButton6 mode touches columns
        ' 3, 4, 5 and 7, the cost and three prices; modes 5, 8, 9 and 10 touch columns 3 and 4.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If (i = DataGridView1.Rows.Count - 1) Then
                Exit For
            End If
            If Form1.RadioButton6.Checked = True Then
                If DataGridView1.Item(3, i).Value = Nothing Then
                ElseIf DataGridView1.Item(3, i).Value.ToString().IndexOf(".") <> -1 Then
                    DataGridView1.Item(3, i).Value = DataGridView1.Item(3, i).Value.ToString().Replace(".", ",")
                End If
                If DataGridView1.Item(4, i).Value = Nothing Then
                ElseIf DataGridView1.Item(4, i).Value.ToString().IndexOf(".") <> -1 Then
                    DataGridView1.Item(4, i).Value = DataGridView1.Item(4, i).Value.ToString().Replace(".", ",")
                End If

                If DataGridView1.Item(5, i).Value = Nothing Then
                ElseIf DataGridView1.Item(5, i).Value.ToString().IndexOf(".") <> -1 Then
                    DataGridView1.Item(5, i).Value = DataGridView1.Item(5, i).Value.ToString().Replace(".", ",")
                End If

                If DataGridView1.Item(7, i).Value = Nothing Then
                ElseIf DataGridView1.Item(7, i).Value.ToString().IndexOf(".") <> -1 Then
                    DataGridView1.Item(7, i).Value = DataGridView1.Item(7, i).Value.ToString().Replace(".", ",")
                End If

            ElseIf Form1.RadioButton5.Checked = True Or Form1.RadioButton8.Checked = True Or Form1.RadioButton9.Checked = True Or Form1.RadioButton10.Checked = True Then

                If DataGridView1.Item(3, i).Value = Nothing Then
                ElseIf DataGridView1.Item(3, i).Value.ToString().IndexOf(".") <> -1 Then
                    DataGridView1.Item(3, i).Value = DataGridView1.Item(3, i).Value.ToString().Replace(".", ",")
                End If
                If DataGridView1.Item(4, i).Value = Nothing Then
                ElseIf DataGridView1.Item(4, i).Value.ToString().IndexOf(".") <> -1 Then
                    DataGridView1.Item(4, i).Value = DataGridView1.Item(4, i).Value.ToString().Replace(".", ",")
                End If
            End If


        Next

        calculo()

    End Sub

    Private Sub IconButton1_Click(sender As Object, e As EventArgs) Handles IconButton1.Click
        ' Leaving RadioButton6 mode switches Form1 to RadioButton4 before the client panel opens.
        If Form1.RadioButton6.Checked = True Then
            Form1.RadioButton4.Checked = True
        End If

        Dim panel As New Panel_cliente
        Me.AddOwnedForm(panel)
        panel.StartPosition = FormStartPosition.Manual
        panel.Location = Me.Location
        panel.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after the modal panel returns.
        panel.Dispose()

    End Sub

End Class
