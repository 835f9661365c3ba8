' Stand-in for iTextSharp 5 (namespaces iTextSharp.text and iTextSharp.text.pdf), which no package
' registry serves. It holds only the members PridaVik calls and writes real PDF files through
' PdfSharpCore: a document of paragraphs, images and tables laid out from the top of the page, and
' text stamped over the pages of an existing PDF. Barcode.vb beside it encodes Codabar.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports PdfSharpCore.Drawing

Namespace iTextSharp.text

    Public Class Rectangle
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single

        Public Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub
    End Class

    Public NotInheritable Class PageSize
        Public Shared ReadOnly A4 As New Rectangle(595, 842)
    End Class

    Public NotInheritable Class Element
        Public Const ALIGN_LEFT As Integer = 0
    End Class

    Public Class Font
        Public Enum FontFamily
            COURIER
            HELVETICA
        End Enum

        Friend ReadOnly Familia As FontFamily
        Friend ReadOnly Tamano As Single

        Public Sub New(family As FontFamily, size As Single)
            Familia = family
            Tamano = size
        End Sub

        Friend Function ParaPdf() As XFont
            ' Courier and Helvetica are drawn with DejaVu fonts here, so text measures differently
            ' than with iTextSharp's built-in standard fonts.
            Return New XFont(If(Familia = FontFamily.COURIER, "DejaVu Sans Mono", "DejaVu Sans"), Tamano)
        End Function
    End Class

    Public Class Paragraph
        Friend ReadOnly Texto As String
        Friend ReadOnly Fuente As Font
        Public Property SpacingAfter As Single

        Public Sub New(text As String, font As Font)
            Texto = text
            Fuente = font
        End Sub
    End Class

    Public Class Image
        Friend ReadOnly Bytes As Byte()
        Friend ReadOnly AnchoOriginal As Single
        Friend ReadOnly AltoOriginal As Single
        Public ReadOnly Property ScaledWidth As Single
        Public ReadOnly Property ScaledHeight As Single
        Friend Posicion As Drawing.PointF?

        Private Sub New(bytes As Byte())
            Me.Bytes = bytes
            Using imagen = Drawing.Image.FromStream(New MemoryStream(bytes))
                AnchoOriginal = imagen.Width * 72.0F / imagen.HorizontalResolution
                AltoOriginal = imagen.Height * 72.0F / imagen.VerticalResolution
            End Using
            ScaledWidth = AnchoOriginal
            ScaledHeight = AltoOriginal
        End Sub

        Public Shared Function GetInstance(image As Drawing.Image, format As Drawing.Imaging.ImageFormat) As Image
            Dim flujo As New MemoryStream()
            image.Save(flujo, format)
            Return New Image(flujo.ToArray())
        End Function

        ''' <summary>An image from a grid cell: its bytes, or a System.Drawing image.</summary>
        Public Shared Function GetInstance(value As Object) As Image
            If TypeOf value Is Drawing.Image Then Return GetInstance(DirectCast(value, Drawing.Image), Drawing.Imaging.ImageFormat.Png)
            Return New Image(DirectCast(value, Byte()))
        End Function

        Public Sub ScaleToFit(fitWidth As Single, fitHeight As Single)
            Dim escala = Math.Min(fitWidth / AnchoOriginal, fitHeight / AltoOriginal)
            _ScaledWidth = AnchoOriginal * escala
            _ScaledHeight = AltoOriginal * escala
        End Sub

        ''' <summary>Places the image at x, y in points from the page's bottom-left corner.</summary>
        Public Sub SetAbsolutePosition(absoluteX As Single, absoluteY As Single)
            Posicion = New Drawing.PointF(absoluteX, absoluteY)
        End Sub

        Friend Function ParaPdf() As XImage
            Return XImage.FromStream(Function() New MemoryStream(Bytes))
        End Function
    End Class

    ''' <summary>A document of paragraphs, images and tables, written to the PdfWriter's stream on Close.</summary>
    Public Class Document
        Public ReadOnly Property PageSize As Rectangle
        Friend ReadOnly Margenes As Single()
        Friend ReadOnly Elementos As New List(Of Object)
        Friend Destino As Stream

        Public Sub New(pageSize As Rectangle, marginLeft As Single, marginRight As Single, marginTop As Single, marginBottom As Single)
            Me.PageSize = pageSize
            Margenes = {marginLeft, marginRight, marginTop, marginBottom}
        End Sub

        ''' <summary>
        ''' This does nothing here. In iTextSharp, Open starts the writer and adding content before
        ''' it throws, whereas this Document only collects elements and writes nothing until Close.
        ''' </summary>
        Public Sub Open()
        End Sub

        Public Function Add(element As Object) As Boolean
            Elementos.Add(element)
            Return True
        End Function

        Public Sub Close()
            Dim maquetador As New Maquetador(Me)
            For Each elemento In Elementos
                maquetador.Poner(elemento)
            Next
            maquetador.Terminar(Destino)
        End Sub
    End Class

    ''' <summary>Lays the document's elements out from the top of each page, opening pages as they fill.</summary>
    Friend Class Maquetador
        Private ReadOnly documento As Document
        Private ReadOnly pdf As New PdfSharpCore.Pdf.PdfDocument()
        Private g As XGraphics
        Private y As Double

        Public Sub New(documento As Document)
            Me.documento = documento
            NuevaPagina()
        End Sub

        Friend ReadOnly Property Izquierda As Double
            Get
                Return documento.Margenes(0)
            End Get
        End Property

        Friend ReadOnly Property Ancho As Double
            Get
                Return documento.PageSize.Width - documento.Margenes(0) - documento.Margenes(1)
            End Get
        End Property

        Friend Sub NuevaPagina()
            g?.Dispose()
            Dim pagina = pdf.AddPage()
            pagina.Width = XUnit.FromPoint(documento.PageSize.Width)
            pagina.Height = XUnit.FromPoint(documento.PageSize.Height)
            g = XGraphics.FromPdfPage(pagina)
            y = documento.Margenes(2)
        End Sub

        ''' <summary>Makes room for a block of the given height, on a new page when this one is full.</summary>
        Friend Function Lugar(alto As Double) As Double
            If y + alto > documento.PageSize.Height - documento.Margenes(3) AndAlso y > documento.Margenes(2) Then NuevaPagina()
            Dim arriba = y
            y += alto
            Return arriba
        End Function

        Friend ReadOnly Property Grafico As XGraphics
            Get
                Return g
            End Get
        End Property

        Public Sub Poner(elemento As Object)
            If TypeOf elemento Is Paragraph Then
                Dim parrafo = DirectCast(elemento, Paragraph)
                Dim fuente = parrafo.Fuente.ParaPdf()
                For Each linea In parrafo.Texto.Replace(vbCr, "").Split(CChar(vbLf))
                    Dim arriba = Lugar(parrafo.Fuente.Tamano * 1.2)
                    ' Each source line is drawn into a one-line box without wrapping, so text
                    ' wider than the margins runs past them, where iTextSharp wraps a Paragraph to
                    ' the column width.
                    g.DrawString(linea, fuente, XBrushes.Black, New XRect(Izquierda, arriba, Ancho, parrafo.Fuente.Tamano * 1.2), XStringFormats.TopLeft)
                Next
                Lugar(parrafo.SpacingAfter)
            ElseIf TypeOf elemento Is Image Then
                Dim imagen = DirectCast(elemento, Image)
                If imagen.Posicion.HasValue Then
                    g.DrawImage(imagen.ParaPdf(), imagen.Posicion.Value.X, documento.PageSize.Height - imagen.Posicion.Value.Y - imagen.ScaledHeight, imagen.ScaledWidth, imagen.ScaledHeight)
                Else
                    g.DrawImage(imagen.ParaPdf(), Izquierda, Lugar(imagen.ScaledHeight), imagen.ScaledWidth, imagen.ScaledHeight)
                End If
            ElseIf TypeOf elemento Is pdf.PdfPTable Then
                DirectCast(elemento, pdf.PdfPTable).Dibujar(Me)
            End If
        End Sub

        Public Sub Terminar(destino As Stream)
            g.Dispose()
            pdf.Save(destino, True)
        End Sub
    End Class

End Namespace
