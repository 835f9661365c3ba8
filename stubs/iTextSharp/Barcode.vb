' Part of the iTextSharp stand-in (see Documento.vb): the Codabar barcode, encoded for real.
Imports System.Collections.Generic
Imports System.Drawing

Namespace iTextSharp.text.pdf

    Public Class BarcodeCodabar
        ''' <summary>
        ''' Codabar patterns: seven elements per character, bar and space alternating from a bar,
        ''' 1 for a wide element and 0 for a narrow one.
        ''' </summary>
        Private Shared ReadOnly Patrones As New Dictionary(Of Char, String) From {
            {"0"c, "0000011"}, {"1"c, "0000110"}, {"2"c, "0001001"}, {"3"c, "1100000"}, {"4"c, "0010010"},
            {"5"c, "1000010"}, {"6"c, "0100001"}, {"7"c, "0100100"}, {"8"c, "0110000"}, {"9"c, "1001000"},
            {"-"c, "0001100"}, {"$"c, "0011000"}, {":"c, "1000101"}, {"/"c, "1010001"}, {"."c, "1010100"},
            {"+"c, "0010101"}, {"A"c, "0011010"}, {"B"c, "0101001"}, {"C"c, "0001011"}, {"D"c, "0001110"}}

        Public Property StartStopText As Boolean
        Public Property BarHeight As Single = 30
        Public Property Code As String

        ''' <summary>The bars of Code, which must start and end with A, B, C or D, one pixel per narrow element.</summary>
        Public Function CreateDrawingImage(foreground As Color, background As Color) As Global.System.Drawing.Image
            Dim codigo = Code.ToUpperInvariant()
            If codigo.Length < 2 OrElse "ABCD".IndexOf(codigo(0)) < 0 OrElse "ABCD".IndexOf(codigo(codigo.Length - 1)) < 0 Then
                Throw New ArgumentException("Codabar must start and end with A, B, C or D: " & Code)
            End If
            Dim anchos As New List(Of Integer)
            For Each caracter In codigo
                If Not Patrones.ContainsKey(caracter) Then Throw New ArgumentException("The character '" & caracter & "' is illegal in codabar.")
                For Each elemento In Patrones(caracter)
                    anchos.Add(If(elemento = "1"c, 3, 1))
                Next
                anchos.Add(1)
            Next
            anchos.RemoveAt(anchos.Count - 1)
            Dim total = 0
            For Each ancho In anchos
                total += ancho
            Next
            Dim imagen As New Bitmap(total, CInt(BarHeight))
            Using g = Graphics.FromImage(imagen)
                g.Clear(background)
                Dim x = 0
                For i = 0 To anchos.Count - 1
                    If i Mod 2 = 0 Then
                        Using pincel As New SolidBrush(foreground)
                            g.FillRectangle(pincel, x, 0, anchos(i), imagen.Height)
                        End Using
                    End If
                    x += anchos(i)
                Next
            End Using
            Return imagen
        End Function
    End Class

End Namespace
