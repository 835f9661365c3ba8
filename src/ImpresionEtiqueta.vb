Imports System.Drawing
Imports System.Drawing.Printing
Public Class ImpresionEtiqueta
    ''' <summary>
    ''' Set once by the constructor and read on each PrintPage event, so changes made to this
    ''' Etiqueta before Print() runs still appear on the printed label.
    ''' </summary>
    Private etiquetaToPrint As Etiqueta

    Public Sub New(ByVal etiqueta As Etiqueta)
        etiquetaToPrint = etiqueta
    End Sub

    Public Sub Print()
        ' A new PrintDocument with default settings is used on each call; HasMorePages is never
        ' set and stays False, so each Print() produces a single page.
        Dim printDoc As New PrintDocument()
        AddHandler printDoc.PrintPage, AddressOf PrintPageHandler
        printDoc.Print()
    End Sub

    Private Sub PrintPageHandler(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim graphics As Graphics = e.Graphics
        ' Both fonts are created on each PrintPage event and disposed at the end of the handler;
        ' the smaller one is used only for the second text line.
        Dim font As New Font("Arial", 7)
        Dim font2 As New Font("Arial", 6)

        ' Imprimir etiqueta 1
        graphics.DrawString(etiquetaToPrint.Label1Text, font, Brushes.Black, 10, 0)

        ' Imprimir etiqueta 2
        graphics.DrawString(etiquetaToPrint.Label2Text, font2, Brushes.Black, 10, 10)

        ' Imprimir etiqueta 3
        graphics.DrawString(etiquetaToPrint.Label3Text, font, Brushes.Black, 10, 20)

        ' Imprimir imagen (PictureBox)
        If etiquetaToPrint.PictureBoxImage IsNot Nothing Then
            ' The three text lines start at y 0, 10 and 20, and the image is stretched into a 130
            ' by 30 box below them; when no image is set, only the text is printed.
            graphics.DrawImage(etiquetaToPrint.PictureBoxImage, 10, 33, 130, 30)
        End If
        font.Dispose()
        font2.Dispose()
    End Sub
End Class

Public Class Etiqueta
    Public Property Label1Text As String
    Public Property Label2Text As String
    Public Property Label3Text As String
    Public Property PictureBoxImage As Image

    Public Sub New(ByVal label1Text As String, ByVal label2Text As String, ByVal label3Text As String, ByVal pictureBoxImage As Image)
        Me.Label1Text = label1Text
        Me.Label2Text = label2Text
        ' The third text is stored with a dollar prefix, so "12.50" is printed as "$12.50", and
        ' Nothing becomes just "$".
        Me.Label3Text = "$" & label3Text
        Me.PictureBoxImage = pictureBoxImage
    End Sub
End Class
