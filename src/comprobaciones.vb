''' <summary>
''' Key filters for text input return the typed character to accept it, or Chr(0) to reject it.
''' cadena is late-bound and must expose Text and Lugar. Lugar is treated as the insertion position,
''' compared with the decimal separator's index and moved when a leading zero is added.
''' textoNumerico routes integer input to textoSoloNumeros and decimal input through
''' ComprobarSoloNumerosDecimales, limiting digits after the separator.
''' </summary>
Public Class Comprobaciones

    ''' <summary>
    ''' Control characters such as backspace pass so editing keys still work; Char.IsNumber also
    ''' accepts non-ASCII numeric characters.
    ''' </summary>
    Function textoSoloNumeros(ByVal tecla As Char) As Char
        'COMPROBAR QUE SON NÚMERO ENTEROS-------------------------
        If (Char.IsNumber(tecla)) Then

            Return tecla
        ElseIf Char.IsControl(tecla) Then
            Return tecla
        Else
            Return Chr(0)
        End If
    End Function

    Function ComprobarSoloNumerosDecimales(ByVal tecla As Char, cadena As Object) As Char
        'COMPROBAR QUE SON NÚMEROS, PERMITE UN PUNTO Ó COMA UNA SOLA VEZ----------------------

        Dim caracter As Char = Chr(0)
        Dim puntodecimal As String
        ' Both "." and "," are answered with the culture's separator, so in a comma culture typing
        ' "." returns ",".
        puntodecimal = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator


        If (Char.IsNumber(tecla)) Then
            Return tecla
        ElseIf Char.IsControl(tecla) Then
            Return tecla

        Else
            'si no es número y pulsas la coma o el punto
            'y además no se ha introducido la coma o el punto
            'devolvemos el separador decimal
            If Asc(tecla) = Asc(".") Or Asc(tecla) = Asc(",") Then

                If cadena.Text.Length > 0 Then
                    If InStr(CStr(cadena.Text), puntodecimal) = 0 Then
                        Select Case CInt(cadena.Lugar)
                            Case 0
                                ' With text "5" and Lugar 0, the text becomes "05", Lugar becomes
                                ' 1, and the separator is returned.
                                cadena.Text = "0" & cadena.Text
                                cadena.Lugar = 1

                        End Select
                        Return CChar(puntodecimal)
                    End If
                Else
                    ' Typing a separator into an empty box first writes "0", so the result starts
                    ' "0" plus the separator.
                    cadena.Text = "0"
                    cadena.Lugar = 1
                    Return CChar(puntodecimal)
                End If

            End If
            ' Reached for letters and for any separator typed once one is already present.
            Return caracter
        End If


    End Function

    Function textoNumerico(ByVal tecla As Char, cadena As Object, Optional ByVal numdecimales As Integer = 0) As Char
        Dim caracter As Char = Chr(0)
        Dim puntodecimal As String
        Dim numlugar As Integer
        Dim numnumeros As Integer
        puntodecimal = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
        numlugar = cadena.Lugar
        ' A count of zero means whole numbers only.
        If numdecimales = 0 Then 'No es decimal
            caracter = textoSoloNumeros(tecla)
        Else 'Es decimal

            If InStr(CStr(cadena.Text), puntodecimal) = 0 Then
                '--es que no hay punto decimal
                If Asc(tecla) = Asc(".") Or Asc(tecla) = Asc(",") Then
                    'es punto o coma
                    If cadena.Text.Length - numlugar <= numdecimales Then
                        caracter = ComprobarSoloNumerosDecimales(tecla, cadena)

                    End If
                Else
                    caracter = ComprobarSoloNumerosDecimales(tecla, cadena)


                End If
            Else
                If Asc(tecla) = Asc(".") Or Asc(tecla) = Asc(",") Then
                    'es punto o coma
                    caracter = Chr(0)
                Else
                    'Si está antes del punto, se admite cualquier dígito


                    If numlugar < InStr(CStr(cadena.Text), puntodecimal) Then
                        caracter = textoSoloNumeros(tecla)

                    Else
                        If Char.IsControl(tecla) Then
                            caracter = tecla
                        Else
                            ' For "3.14" with two decimals this count is 2, so a further digit is
                            ' rejected.
                            numnumeros = Split(CStr(cadena.Text), puntodecimal)(1).Length
                            If numnumeros < numdecimales Then
                                caracter = ComprobarSoloNumerosDecimales(tecla, cadena)

                            End If
                        End If
                    End If
                End If
            End If
        End If
        Return caracter
    End Function
    Function textoNumericoDosDecimales(ByVal tecla As Char, cadena As Object) As Char
        Return textoNumerico(tecla, cadena, 2)
    End Function

End Class
