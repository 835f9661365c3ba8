' Renders a Codabar barcode from iTextSharp into a bitmap. When vertexto is set, it copies that
' bitmap onto a white canvas 14 pixels taller and writes the code below the bars, centered and
' without its first and last characters.
Imports iTextSharp.text.pdf
Imports System.Drawing
Public Class Codigos
    Public Shared Function codigo128(_code As String, Optional vertexto As Boolean = False, Optional Height As Single = 0.0F)
        Dim barcode As New BarcodeCodabar()
        barcode.StartStopText = True
        ' A Height of zero leaves the library's default bar height.
        If Height <> 0.0F Then barcode.BarHeight = Height
        barcode.Code = _code
        Try
            Dim bm As Bitmap = New Bitmap(barcode.CreateDrawingImage(Color.Black, Color.White))
            If vertexto Then
                Dim b As Image = New Bitmap(bm.Width, bm.Height + 14)
                Dim g As Graphics = Graphics.FromImage(b)
                g.FillRectangle(New SolidBrush(Color.White), 0, 0, bm.Width, bm.Height + 14)
                Dim font As New Font("Arial", 8)
                Dim brush As New SolidBrush(Color.Black)
                Dim size As SizeF = g.MeasureString(_code, font)
                Dim x As Single = (bm.Width - size.Width) / 2
                Dim y As Single = bm.Height
                Dim format As New StringFormat
                format.FormatFlags = StringFormatFlags.NoWrap
                g.DrawImage(bm, 0, 0)
                ' Drops the first and last characters, so "A123B" prints as "123". A code shorter
                ' than two characters throws here and is rewrapped below.
                Dim impCode As String = _code.Substring(1, _code.Length - 2)
                g.DrawString(impCode, font, brush, x, y, format)
                Return b
            Else
                Return bm
            End If

        Catch ex As Exception
            ' Any failure is rethrown as a plain Exception carrying the original exception's full
            ' text.
            Throw New Exception("Error al generar el codigo" + ex.ToString)
        End Try
    End Function
End Class
