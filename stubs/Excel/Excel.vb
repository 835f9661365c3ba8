' Stand-in for Excel reached through COM (Microsoft.Office.Interop.Excel and Microsoft.Office.Core),
' compiled into PridaVik: Excel is a host program and there is no COM here. It holds only the
' members the program calls and writes a real .xlsx workbook, values, formulas and pictures
' included, through ClosedXML. Marshal.vb beside it lets the program release these objects.
Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Core

    Public Enum MsoTriState
        msoFalse = 0
        msoCTrue = 1
    End Enum

End Namespace

Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Property ScreenUpdating As Boolean = True

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly libro As New XLWorkbook
        Public ReadOnly Property ActiveSheet As Worksheet

        Public Sub New()
            ActiveSheet = New Worksheet(libro.Worksheets.Add("Hoja1"))
        End Sub

        Public Sub SaveAs(Filename As String)
            libro.SaveAs(Filename)
        End Sub

        Public Sub Close()
            libro.Dispose()
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Hoja As IXLWorksheet

        Friend Sub New(hoja As IXLWorksheet)
            Me.Hoja = hoja
        End Sub

        ''' <summary>Cells(row, column), as Excel numbers them from 1.</summary>
        Public ReadOnly Property Cells As New Celdas(Me)
        Public ReadOnly Property Columns As New Columnas(Me)
        Public ReadOnly Property Shapes As New Shapes(Me)
    End Class

    Public Class Celdas
        Private ReadOnly hoja As Worksheet

        Friend Sub New(hoja As Worksheet)
            Me.hoja = hoja
        End Sub

        Default Public ReadOnly Property Item(RowIndex As Integer, ColumnIndex As Integer) As Range
            Get
                Return New Range(hoja, hoja.Hoja.Cell(RowIndex, ColumnIndex))
            End Get
        End Property
    End Class

    Public Class Columnas
        Private ReadOnly hoja As Worksheet

        Friend Sub New(hoja As Worksheet)
            Me.hoja = hoja
        End Sub

        Default Public ReadOnly Property Item(ColumnIndex As Integer) As Columna
            Get
                Return New Columna(hoja.Hoja.Column(ColumnIndex))
            End Get
        End Property
    End Class

    Public Class Columna
        Private ReadOnly columna As IXLColumn

        Friend Sub New(columna As IXLColumn)
            Me.columna = columna
        End Sub

        Public Property ColumnWidth As Double
            Get
                Return columna.Width
            End Get
            Set(value As Double)
                columna.Width = value
            End Set
        End Property
    End Class

    ''' <summary>One cell; Left and Top are its position in points, as Excel gives them.</summary>
    Public Class Range
        Private ReadOnly hoja As Worksheet
        Friend ReadOnly Celda As IXLCell

        Friend Sub New(hoja As Worksheet, celda As IXLCell)
            Me.hoja = hoja
            Me.Celda = celda
        End Sub

        Public Property Value As Object
            Get
                Return Celda.Value
            End Get
            Set(value As Object)
                ' The value is turned into a string by Convert.ToString before ClosedXML gets it,
                ' whereas Excel's Range.Value keeps a number or a date as that type.
                Celda.SetValue(Convert.ToString(value))
            End Set
        End Property

        Public Property Formula As String
            Get
                ' An "=" is put in front even for a cell without a formula, whereas Excel's
                ' Range.Formula gives that cell's constant itself.
                Return "=" & Celda.FormulaA1
            End Get
            Set(value As String)
                Celda.FormulaA1 = value.TrimStart("="c)
            End Set
        End Property

        Public Property RowHeight As Double
            Get
                Return Celda.WorksheetRow().Height
            End Get
            Set(value As Double)
                Celda.WorksheetRow().Height = value
            End Set
        End Property

        Public ReadOnly Property Left As Double
            Get
                Dim puntos = 0.0
                For c = 1 To Celda.Address.ColumnNumber - 1
                    ' A width is counted as 7 × 0.75 points per character unit, so a column of
                    ' width 10 adds 52.5 points; Excel gives the position from its real layout.
                    puntos += hoja.Hoja.Column(c).Width * 7 * 0.75
                Next
                Return puntos
            End Get
        End Property

        Public ReadOnly Property Top As Double
            Get
                Dim puntos = 0.0
                For r = 1 To Celda.Address.RowNumber - 1
                    puntos += hoja.Hoja.Row(r).Height
                Next
                Return puntos
            End Get
        End Property
    End Class

    Public Class Shapes
        Private ReadOnly hoja As Worksheet

        Friend Sub New(hoja As Worksheet)
            Me.hoja = hoja
        End Sub

        ''' <summary>Embeds the picture file with its top-left corner at Left, Top (points).</summary>
        Public Function AddPicture(Filename As String, LinkToFile As Core.MsoTriState, SaveWithDocument As Core.MsoTriState, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim imagen = hoja.Hoja.AddPicture(Filename)
            Dim celda = CeldaEn(Left, Top)
            ' The picture is anchored at the top-left corner of the cell that holds Left, Top, so
            ' any offset inside that cell is lost; Excel places it at the exact points.
            imagen.MoveTo(celda.Celda)
            Dim forma As New Shape(imagen)
            forma.Width = Width
            forma.Height = Height
            Return forma
        End Function

        Private Function CeldaEn(izquierda As Double, arriba As Double) As Range
            Dim fila = 1, columna = 1
            Dim y = 0.0, x = 0.0
            While y + hoja.Hoja.Row(fila).Height <= arriba
                y += hoja.Hoja.Row(fila).Height
                fila += 1
            End While
            While x + hoja.Hoja.Column(columna).Width * 7 * 0.75 <= izquierda
                x += hoja.Hoja.Column(columna).Width * 7 * 0.75
                columna += 1
            End While
            Return hoja.Cells(fila, columna)
        End Function
    End Class

    ''' <summary>A picture on the sheet; Width and Height in points.</summary>
    Public Class Shape
        Private ReadOnly imagen As Drawings.IXLPicture
        Public Property LockAspectRatio As Core.MsoTriState

        Friend Sub New(imagen As Drawings.IXLPicture)
            Me.imagen = imagen
        End Sub

        Public Property Width As Single
            Get
                Return CSng(imagen.Width * 0.75)
            End Get
            Set(value As Single)
                imagen.Width = CInt(value / 0.75)
            End Set
        End Property

        Public Property Height As Single
            Get
                Return CSng(imagen.Height * 0.75)
            End Get
            Set(value As Single)
                imagen.Height = CInt(value / 0.75)
            End Set
        End Property
    End Class

End Namespace
