''' <summary>
''' Checks VerificaIdentificacion, which turns an identification string into a category text. A
''' valid 10-digit cédula gives Persona natural, and the 13-digit RUCs give Sector Jurídico or
''' Persona Pública. A wrong check digit or a letter gives Cédula no válida, while a short input or
''' a third digit of 7 gives an empty string.
''' </summary>
Public Class VerificacirucTests

    <Fact>
    Public Sub CedulaValidaEsPersonaNatural()
        Assert.Equal("Persona natural", PridaVik.Verificaciruc.VerificaIdentificacion("1710034065"))
    End Sub

    <Fact>
    Public Sub DigitoVerificadorErradoNoEsValido()
        ' Differs from the valid cédula only in its last digit.
        Assert.Equal("Cédula no válida", PridaVik.Verificaciruc.VerificaIdentificacion("1710034064"))
    End Sub

    <Fact>
    Public Sub RucDeSociedadEsSectorJuridico()
        ' 1790011674001: weights 4,3,2,7,6,5,4,3,2 over 179001167 give 84, 84 mod 11 = 7, check 4.
        Assert.Equal("Sector Jurídico", PridaVik.Verificaciruc.VerificaIdentificacion("1790011674001"))
    End Sub

    <Fact>
    Public Sub RucPublicoEsPersonaPublica()
        ' Weights 3,2,7,6,5,4,3,2 over 17600015 give 72, 72 mod 11 = 6, so digit 8 is 5.
        Assert.Equal("Persona Pública", PridaVik.Verificaciruc.VerificaIdentificacion("1760001550001"))
    End Sub

    <Fact>
    Public Sub LetraEnLaCedulaNoEsValida()
        Assert.Equal("Cédula no válida", PridaVik.Verificaciruc.VerificaIdentificacion("17100A4065"))
    End Sub

    <Fact>
    Public Sub EntradaCortaDevuelveVacio()
        Assert.Equal("", PridaVik.Verificaciruc.VerificaIdentificacion("171003"))
    End Sub

    <Fact>
    Public Sub TercerDigitoSieteNoClasifica()
        Assert.Equal("", PridaVik.Verificaciruc.VerificaIdentificacion("1770034065001"))
    End Sub

End Class
