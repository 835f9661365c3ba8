Imports System.IO
Imports System.Xml.Linq
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf

''' <summary>
''' Writes the RIDE, the printable form of a signed electronic invoice: issuer, buyer, access key,
''' lines and totals, with the company's logo.
''' </summary>
Public Class CGenerarRide

    ''' <summary>Writes &lt;carpeta&gt;\&lt;claveAcceso&gt;.pdf from the signed XML and returns its path.</summary>
    Public Function GeneracionRideFactura(carpeta As String, documento As XDocument, logo As Stream) As String
        Dim factura = documento.Root
        Dim tributaria = factura.Element("infoTributaria")
        Dim info = factura.Element("infoFactura")
        Dim clave = tributaria.Element("claveAcceso").Value
        ' The access key is the file name, so writing the same invoice again replaces the earlier
        ' PDF in that folder.
        Dim ruta = carpeta & "\" & clave & ".pdf"

        Dim pdf As New PdfDocument()
        Dim pagina = pdf.AddPage()
        pagina.Size = PdfSharpCore.PageSize.A4
        Using g = XGraphics.FromPdfPage(pagina)
            Dim titulo As New XFont("DejaVu Sans", 13, XFontStyle.Bold)
            Dim negrita As New XFont("DejaVu Sans", 8, XFontStyle.Bold)
            Dim normal As New XFont("DejaVu Sans", 8)
            ' y is the current baseline that escribir reads when called, so each line's text is
            ' placed by whatever y holds at that moment.
            Dim y As Double = 40
            Dim escribir = Sub(texto As String, fuente As XFont, x As Double)
                               g.DrawString(texto, fuente, XBrushes.Black, x, y)
                           End Sub

            ' The logo is copied into memory once because FromStream takes a factory; each call
            ' gets a fresh stream over the same bytes, and copying starts at the stream's current
            ' position.
            Dim bytes As New MemoryStream()
            logo.CopyTo(bytes)
            g.DrawImage(XImage.FromStream(Function() New MemoryStream(bytes.ToArray())), 40, 30, 150, 80)
            escribir("R.U.C.: " & tributaria.Element("ruc").Value, negrita, 320)
            ' The header column at x=320 steps down: RUC at 40, FACTURA at 56, number at 72,
            ' ambiente at 86, key label at 100, key at 112.
            y += 16 : escribir("FACTURA", titulo, 320)
            y += 16 : escribir("No. " & tributaria.Element("estab").Value & "-" & tributaria.Element("ptoEmi").Value & "-" & tributaria.Element("secuencial").Value, normal, 320)
            ' Only "2" prints PRODUCCIÓN; "1" or any other value prints PRUEBAS.
            y += 14 : escribir("AMBIENTE: " & If(tributaria.Element("ambiente").Value = "2", "PRODUCCIÓN", "PRUEBAS") & "    EMISIÓN: NORMAL", normal, 320)
            y += 14 : escribir("CLAVE DE ACCESO:", negrita, 320)
            y += 12 : escribir(clave, normal, 320)

            ' Resetting to 130 puts the issuer block below both the logo, which ends at 30+80=110,
            ' and the header, which ends at 112.
            y = 130
            escribir(tributaria.Element("razonSocial").Value, negrita, 40)
            y += 12 : escribir(tributaria.Element("nombreComercial").Value, normal, 40)
            y += 12 : escribir("Dirección matriz: " & tributaria.Element("dirMatriz").Value, normal, 40)
            y += 12 : escribir("Obligado a llevar contabilidad: " & info.Element("obligadoContabilidad").Value, normal, 40)

            y += 24 : escribir("Razón social / nombres: " & info.Element("razonSocialComprador").Value, normal, 40)
            ' Buyer fields share their baseline with the text just written, forming two columns at
            ' x=40 and x=360.
            escribir("RUC / CI: " & info.Element("identificacionComprador").Value, normal, 360)
            y += 12 : escribir("Fecha de emisión: " & info.Element("fechaEmision").Value, normal, 40)
            escribir("Dirección: " & info.Element("direccionComprador").Value, normal, 360)

            ' These six x positions are indexed in step with the six headings and the six detail
            ' element names below.
            Dim columnas = {40.0, 110.0, 330.0, 380.0, 450.0, 510.0}
            y += 26
            For Each encabezado In {"Código", "Descripción", "Cantidad", "P. unitario", "Descuento", "Total"}.Select(Function(t, i) (t, i))
                escribir(encabezado.t, negrita, columnas(encabezado.i))
            Next
            ' Each detalle moves y down 13 points, and a missing child element makes .Value throw.
            For Each detalle In factura.Element("detalles").Elements("detalle")
                y += 13
                Dim valores = {"codigoPrincipal", "descripcion", "cantidad", "precioUnitario", "descuento", "precioTotalSinImpuesto"}
                For i = 0 To valores.Length - 1
                    escribir(detalle.Element(valores(i)).Value, normal, columnas(i))
                Next
            Next

            ' The tax sums valor over totalImpuesto entries whose codigoPorcentaje is not "0"; for
            ' example, two entries of 12.00 and 3.00 give 15.00. Values are parsed with a dot as
            ' the decimal separator.
            Dim iva = info.Descendants("totalImpuesto").Where(Function(t) t.Element("codigoPorcentaje").Value <> "0").
                Sum(Function(t) Decimal.Parse(t.Element("valor").Value, Globalization.CultureInfo.InvariantCulture))
            y += 26
            For Each total In {("Subtotal sin impuestos", info.Element("totalSinImpuestos").Value),
                               ("IVA 15 %", iva.ToString("0.00", Globalization.CultureInfo.InvariantCulture)),
                               ("VALOR TOTAL", info.Element("importeTotal").Value)}
                ' Labels go in bold at x=380 and amounts at x=510, each row 13 points below the
                ' last.
                escribir(total.Item1, negrita, 380)
                escribir(total.Item2, normal, 510)
                y += 13
            Next
        End Using
        ' The file is saved after the Using block disposes the page graphics.
        pdf.Save(ruta)
        Return ruta
    End Function

End Class
