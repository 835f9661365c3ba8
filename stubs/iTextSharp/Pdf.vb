' Part of the iTextSharp stand-in (see Documento.vb): the writer, tables, and the reader and stamper
' that draw text over the pages of an existing PDF.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf.IO
Imports iTextSharp.text

Namespace iTextSharp.text.pdf

    Public Class PdfWriter
        Public Shared Function GetInstance(document As Document, os As Stream) As PdfWriter
            document.Destino = os
            Return New PdfWriter()
        End Function
    End Class

    Public Class PdfPCell
        Public Property Padding As Single = 2
        Public Property BorderWidth As Single = 0.5F
        Public Property HorizontalAlignment As Integer = Element.ALIGN_LEFT
    End Class

    ''' <summary>A table of cells filled row by row; its header rows repeat on each page.</summary>
    Public Class PdfPTable
        Private ReadOnly columnas As Integer
        Private anchos As Single()
        Private ReadOnly celdas As New List(Of Object)
        Public ReadOnly Property DefaultCell As New PdfPCell
        Public Property WidthPercentage As Single = 80
        Public Property HeaderRows As Integer

        Public Sub New(numColumns As Integer)
            columnas = numColumns
            anchos = Enumerable.Repeat(1.0F, numColumns).ToArray()
        End Sub

        Public Sub SetWidths(relativeWidths As Single())
            anchos = relativeWidths
        End Sub

        Public Sub AddCell(phrase As String)
            celdas.Add(phrase)
        End Sub

        Public Sub AddCell(image As Image)
            celdas.Add(image)
        End Sub

        ''' <summary>Fills the row being written with empty cells.</summary>
        Public Sub CompleteRow()
            While celdas.Count Mod columnas <> 0
                celdas.Add("")
            End While
        End Sub

        Friend Sub Dibujar(maquetador As Maquetador)
            Dim fuente As New XFont("DejaVu Sans", 9)
            Dim total = maquetador.Ancho * WidthPercentage / 100
            Dim izquierda = maquetador.Izquierda + (maquetador.Ancho - total) / 2
            Dim suma = anchos.Sum()
            Dim filas = (celdas.Count + columnas - 1) \ columnas
            Dim pluma As New XPen(XColors.Black, DefaultCell.BorderWidth)
            Dim paginaActual As XGraphics = Nothing
            For fila = 0 To filas - 1
                Dim valores = celdas.Skip(fila * columnas).Take(columnas).ToList()
                Dim alto = If(valores.Any(Function(v) TypeOf v Is Image), 60.0, 16.0) + 2 * DefaultCell.Padding
                Dim arriba = maquetador.Lugar(alto)
                If fila >= HeaderRows AndAlso HeaderRows > 0 AndAlso paginaActual IsNot Nothing AndAlso maquetador.Grafico IsNot paginaActual Then
                    ' A new page began: the header rows are drawn again above this row.
                    For encabezado = 0 To HeaderRows - 1
                        DibujarFila(maquetador.Grafico, celdas.Skip(encabezado * columnas).Take(columnas).ToList(), izquierda, arriba, total, suma, 16.0 + 2 * DefaultCell.Padding, fuente, pluma)
                        arriba = maquetador.Lugar(alto)
                    Next
                End If
                paginaActual = maquetador.Grafico
                DibujarFila(maquetador.Grafico, valores, izquierda, arriba, total, suma, alto, fuente, pluma)
            Next
        End Sub

        Private Sub DibujarFila(g As XGraphics, valores As List(Of Object), izquierda As Double, arriba As Double, total As Double, suma As Single, alto As Double, fuente As XFont, pluma As XPen)
            Dim x = izquierda
            For c = 0 To valores.Count - 1
                Dim ancho = total * anchos(c) / suma
                Dim caja As New XRect(x, arriba, ancho, alto)
                If DefaultCell.BorderWidth > 0 Then g.DrawRectangle(pluma, caja)
                Dim dentro As New XRect(x + DefaultCell.Padding, arriba + DefaultCell.Padding, ancho - 2 * DefaultCell.Padding, alto - 2 * DefaultCell.Padding)
                If TypeOf valores(c) Is Image Then
                    Dim imagen = DirectCast(valores(c), Image)
                    Dim escala = Math.Min(dentro.Width / imagen.AnchoOriginal, dentro.Height / imagen.AltoOriginal)
                    g.DrawImage(imagen.ParaPdf(), dentro.X, dentro.Y, imagen.AnchoOriginal * escala, imagen.AltoOriginal * escala)
                Else
                    g.DrawString(CStr(valores(c)), fuente, XBrushes.Black, dentro, XStringFormats.TopLeft)
                End If
                x += ancho
            Next
        End Sub
    End Class

    Public Class BaseFont
        Friend ReadOnly Familia As String = "DejaVu Sans"

        ''' <summary>
        ''' iTextSharp's parameterless CreateFont gives the standard Helvetica font; here every
        ''' BaseFont draws with DejaVu Sans instead.
        ''' </summary>
        Public Shared Function CreateFont() As BaseFont
            Return New BaseFont()
        End Function
    End Class

    ''' <summary>An existing PDF, open for stamping.</summary>
    Public Class PdfReader
        Implements IDisposable

        Friend ReadOnly Documento As PdfSharpCore.Pdf.PdfDocument

        Public Sub New(filename As String)
            Documento = PdfSharpCore.Pdf.IO.PdfReader.Open(filename, PdfDocumentOpenMode.Modify)
        End Sub

        Public ReadOnly Property NumberOfPages As Integer
            Get
                Return Documento.PageCount
            End Get
        End Property

        ''' <summary>
        ''' Does nothing in this stub, unlike iTextSharp, where Close releases the file the reader
        ''' was opened on.
        ''' </summary>
        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ''' <summary>Draws over the reader's pages and writes the result to the stream on Close.</summary>
    Public Class PdfStamper
        Implements IDisposable

        Private ReadOnly lector As PdfReader
        Private ReadOnly destino As Stream
        Private ReadOnly capas As New List(Of PdfContentByte)
        Private cerrado As Boolean

        Public Sub New(reader As PdfReader, os As Stream)
            lector = reader
            destino = os
        End Sub

        Public Function GetOverContent(pageNum As Integer) As PdfContentByte
            Dim pagina = lector.Documento.Pages(pageNum - 1)
            Dim capa As New PdfContentByte(XGraphics.FromPdfPage(pagina, XGraphicsPdfPageOptions.Append), pagina.Height.Point)
            capas.Add(capa)
            Return capa
        End Function

        Public Sub Close()
            If cerrado Then Return
            cerrado = True
            For Each capa In capas
                capa.Terminar()
            Next
            ' Save is told to leave the output stream open, unlike iTextSharp, whose stamper
            ' closes the stream on Close.
            lector.Documento.Save(destino, False)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ''' <summary>Text drawn over a page, with positions in points from its bottom-left corner.</summary>
    Public Class PdfContentByte
        Public Const ALIGN_LEFT As Integer = 0

        Private ReadOnly g As XGraphics
        Private ReadOnly altoPagina As Double
        Private pincel As XBrush = XBrushes.Black
        Private fuente As XFont

        Friend Sub New(graficos As XGraphics, alto As Double)
            g = graficos
            altoPagina = alto
        End Sub

        Public Sub SetRGBColorFill(red As Integer, green As Integer, blue As Integer)
            pincel = New XSolidBrush(XColor.FromArgb(red, green, blue))
        End Sub

        ''' <summary>
        ''' BeginText and EndText do nothing here, unlike iTextSharp, which writes the text-object
        ''' operators; ShowTextAligned alone draws the text.
        ''' </summary>
        Public Sub BeginText()
        End Sub

        Public Sub SetFontAndSize(bf As BaseFont, size As Single)
            fuente = New XFont(bf.Familia, size)
        End Sub

        ''' <summary>
        ''' The alignment and rotation arguments are ignored, unlike iTextSharp: text always runs
        ''' left to right from x, with y turned into a distance from the page top.
        ''' </summary>
        Public Sub ShowTextAligned(alignment As Integer, text As String, x As Single, y As Single, rotation As Single)
            g.DrawString(text, fuente, pincel, x, altoPagina - y, XStringFormats.BaseLineLeft)
        End Sub

        Public Sub EndText()
        End Sub

        Friend Sub Terminar()
            g.Dispose()
        End Sub
    End Class

End Namespace
