''' <summary>
''' Validates identification numbers by their check digit and labels what kind they are; ruc only
''' holds an id, a voucher type and a company RUC, with no logic of its own. VerificaIdentificacion
''' trims the input into a character array, accepts a two-digit province code from 1 to 24, and then
''' picks a check by the third digit: below 6 goes to VerificaCedula, 6 to VerificaSectorPublico and
''' 9 to VerificaPersonaJuridica. The Boolean from the check becomes a label string. An empty string
''' is returned when the input is shorter than 10 characters, the province is out of range, the
''' third digit is 7 or 8, or an index error occurs.
''' </summary>
Public Class ruc
    Public Property id As Integer
    Public Property comprobantevTipo As String
    Public Property rucEmpresa As String
End Class

Public Class Verificaciruc

    ''' <summary>
    ''' Método que comprueba si el RUC corresponde a una identificacion personal, privada, o pública.
    ''' </summary>
    ''' <param name="identificacion"></param>
    ''' <returns></returns>
    Public Shared Function VerificaIdentificacion(identificacion As String) As String
        Dim identificacionValida As Boolean = False
        Dim digitos As Char()
        Dim tipoEmpresa As String = String.Empty
        ' Length is tested before Trim, so surrounding spaces can let a short number through, and
        ' it then fails with the index error.
        If identificacion.Length >= 10 Then
            Dim codigoProvincia As Integer
            digitos = identificacion.Trim().ToCharArray()
            ' A 10-digit input that reaches the company or public branch reads indexes 10-12 and
            ' lands in the index error. A non-digit character is not a valid identification.
            Try
                codigoProvincia = Integer.Parse(digitos(0).ToString() & digitos(1).ToString())
                ' Province codes 00 and 25 or above fall through every branch and leave the result
                ' empty.
                If codigoProvincia > 0 AndAlso codigoProvincia < 25 Then
                    ' This branch checks only the first 10 characters, so a 13-character number
                    ' with a person's third digit is judged by that part alone.
                    If Integer.Parse(digitos(2).ToString()) < 6 Then

                        '/*METODO PARA VERIFICAR CEDULA*/
                        identificacionValida = VerificaCedula(digitos)
                        If identificacionValida = True Then
                            tipoEmpresa = "Persona natural"
                        Else
                            tipoEmpresa = "Cédula no válida"
                        End If
                        '------------------------------------

                    ElseIf Integer.Parse(digitos(2).ToString()) = 6 Then

                        '/*METODO PARA VERIFICAR SECTOR PÚBLICO*/
                        identificacionValida = VerificaSectorPublico(digitos)
                        If identificacionValida = True Then
                            tipoEmpresa = "Persona Pública"
                        Else
                            tipoEmpresa = "Cédula no válida"
                        End If
                        '-------------------------------------

                    ElseIf Integer.Parse(digitos(2).ToString()) = 9 Then

                        '/*METODO PARA VERIFICAR PERSONAS JURÍDICAS*/
                        identificacionValida = VerificaPersonaJuridica(digitos)
                        If identificacionValida = True Then
                            tipoEmpresa = "Sector Jurídico"
                        Else
                            tipoEmpresa = "Cédula no válida"
                        End If
                        '---------------------------------------------

                    End If
                End If

            Catch ex As IndexOutOfRangeException
                ' After the message the function still returns an empty string, because
                ' tipoEmpresa is set only after a check returns.
                MessageBox.Show("Error: El RUC esta fuera de los límites de la matriz. Si desea continuar Marque seleccione el check que se muestra a la derecha del casillero de CI/RUC",
                    "Error de índice", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As FormatException
                tipoEmpresa = "Cédula no válida"
            End Try
        End If
        Return tipoEmpresa
    End Function

    ''' <summary>
    ''' Algoritmo que verifica la cedula.
    ''' </summary>
    ''' <param name="validarCedula"></param>
    ''' <returns></returns>
    Public Shared Function VerificaCedula(validarCedula As Char()) As Boolean
        Dim digitoVerificador As Integer
        Dim resultado As Integer = 0
        Dim totalPares As Integer = 0
        Dim totalImpares As Integer = 0
        Dim i As Integer = 0

        'Sumamos los digitos en la posicion par y los guardamos en las varuant
        i = 0
        ' Indexes 0, 2, 4, 6 and 8 are doubled, and 9 is taken off any product over 9, so a digit
        ' 6 counts as 3.
        Do While i <= 8
            resultado = 2 * Integer.Parse(validarCedula(i).ToString())

            If resultado > 9 Then
                resultado = resultado - 9
            End If
            totalPares = totalPares + resultado
            i = i + 2
        Loop

        'Sumamos los dígitos impares
        Dim contadorImpares = 1
        ' Indexes 1, 3, 5 and 7 are added unchanged. Index 9 is left out because it is the check
        ' digit.
        Do While contadorImpares <= 8
            totalImpares = totalImpares + Integer.Parse(validarCedula(contadorImpares).ToString())
            contadorImpares = contadorImpares + 2
        Loop
        resultado = totalPares + totalImpares

        ' The check digit brings the total up to the next multiple of 10. For 1100000007 the
        ' doubled sum is 2 and the plain sum is 1, so the total 3 gives 10 - 3 = 7, which matches
        ' index 9.
        If resultado Mod 10 <> 0 Then
            digitoVerificador = 10 - (resultado Mod 10)
        Else
            digitoVerificador = 0
        End If

        'Comparamos para aprobar el num de cedula o no
        If digitoVerificador = Integer.Parse(validarCedula(9).ToString()) Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' /*Algoritmo que verifica las personas juridicas y privadas*/
    ''' </summary>
    ''' <param name="validarCedula"></param>
    ''' <returns></returns>
    Public Shared Function VerificaPersonaJuridica(validarCedula As Char()) As Boolean
        Dim resultado As Integer = 0
        Dim verificarSuma As Integer
        Dim suma As Integer

        'se comprueba que los ultimos digitos sean 0001
        verificarSuma = Integer.Parse(validarCedula(10).ToString()) + Integer.Parse(validarCedula(11).ToString()) + Integer.Parse(validarCedula(12).ToString())
        If verificarSuma > 0 Then
            Dim coeficientes = New Integer() {4, 3, 2, 7, 6, 5, 4, 3, 2}

            ' Indexes 0-8 are weighted 4,3,2,7,6,5,4,3,2. For 179000000 the sum is 4 + 21 + 18 =
            ' 43, and 43 Mod 11 = 10, so the check digit at index 9 must be 1, as in
            ' 1790000001001.
            For i = 0 To 8
                suma = Integer.Parse(validarCedula(i).ToString()) * coeficientes(i)
                resultado = resultado + suma
            Next

            If resultado Mod 11 = 0 Then
                verificarSuma = 0
            ElseIf resultado Mod 11 = 1 Then
                Return False
            Else
                resultado = resultado Mod 11
                verificarSuma = 11 - resultado
            End If
            If verificarSuma = Integer.Parse(validarCedula(9).ToString()) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' /*algortimo que verifica las instituciones públicas*/
    ''' </summary>
    ''' <param name="validarCedula"></param>
    ''' <returns></returns>
    Public Shared Function VerificaSectorPublico(validarCedula As Char()) As Boolean
        Dim resultado As Integer = 0
        Dim verificarSuma As Integer
        Dim suma As Integer

        'Se comprueba que los ultimos digitos sean 0001
        verificarSuma = Integer.Parse(validarCedula(9).ToString()) + Integer.Parse(validarCedula(10).ToString()) + Integer.Parse(validarCedula(11).ToString()) + Integer.Parse(validarCedula(12).ToString())
        If verificarSuma > 0 Then
            Dim coeficientes = New Integer() {3, 2, 7, 6, 5, 4, 3, 2}

            ' Weights 3,2,7,6,5,4,3,2 cover indexes 0-7, and the check digit sits at index 8. For
            ' 1760000070001 the sum is 3 + 14 + 42 = 59, and 59 Mod 11 = 4, so index 8 must be 11
            ' - 4 = 7.
            For i = 0 To 7
                suma = Integer.Parse(validarCedula(i).ToString()) * coeficientes(i)
                resultado = resultado + suma
            Next

            If resultado Mod 11 = 0 Then
                verificarSuma = 0
            ElseIf resultado Mod 11 = 1 Then
                Return False
            Else
                resultado = resultado Mod 11
                verificarSuma = 11 - resultado
            End If
            If verificarSuma = Integer.Parse(validarCedula(8).ToString()) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

End Class
