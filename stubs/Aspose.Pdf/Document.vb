' Stand-in for Aspose.Pdf, which needs a paid licence. It holds only what PridaVik calls: open a
' PDF, optimise its resources and save it, through PdfSharpCore. The optimised copy has its content
' streams compressed and its unused objects dropped; the images are kept as they are.
Imports PdfSharpCore.Pdf.IO

Namespace Aspose.Pdf.Optimization

    Public Class ImageCompressionOptions
        Public Property CompressImages As Boolean
        Public Property ImageQuality As Integer = 100
    End Class

    Public Class OptimizationOptions
        Public ReadOnly Property ImageCompressionOptions As New ImageCompressionOptions
    End Class

End Namespace

Namespace Aspose.Pdf

    Public Class Document
        Private ReadOnly documento As PdfSharpCore.Pdf.PdfDocument

        Public Sub New(filename As String)
            documento = PdfReader.Open(filename, PdfDocumentOpenMode.Modify)
        End Sub

        Public Sub OptimizeResources(strategy As Optimization.OptimizationOptions)
            documento.Options.CompressContentStreams = True
            documento.Options.NoCompression = False
        End Sub

        Public Sub Save(outputFileName As String)
            documento.Save(outputFileName)
        End Sub
    End Class

End Namespace
