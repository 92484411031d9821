''' <summary>
''' Turns a CUIT string into a 20-character serial of hexadecimal digits. The CUIT is joined with
''' the module's fixed suffix, and each of twenty private functions reduces the first 23 characters
''' of that key to one hex digit. Each function builds its own weighted sum of character codes,
''' takes the remainder mod 17, and folds the remainder 16 back to 0 so the result always fits one
''' hex digit. The same CUIT always yields the same serial, and any change to the suffix changes
''' every serial produced.
''' </summary>
Module mCalculoSerial

    ''' <summary>
    ''' Appended to every CUIT before hashing. Changing it changes every serial the module produces.
    ''' </summary>
    Dim varios As String = "PLACEHOLDER0"

    ''' <summary>
    ''' The key must be at least 23 characters long, because every helper reads indices 0 through
    ''' 22. A shorter key makes Substring throw, and characters after index 22 never affect the
    ''' result. The output is the twenty single hex digits joined in order.
    ''' </summary>
    Public Function Serial(cuit As String) As String

        Dim clave As String
        clave = cuit & varios

        Return Serial1(clave) & Serial2(clave) & Serial3(clave) & Serial4(clave) & Serial5(clave) & Serial6(clave) & Serial7(clave) & Serial8(clave) & Serial9(clave) & Serial10(clave) & Serial11(clave) & Serial12(clave) & Serial13(clave) & Serial14(clave) & Serial15(clave) & Serial16(clave) & Serial17(clave) & Serial18(clave) & Serial19(clave) & Serial20(clave)
    End Function

    ''' <summary>
    ''' Plain sum of the character codes of the first 23 characters.
    ''' </summary>
    Private Function Serial1(cadena As String) As String
        Dim suma As Long
        Suma = 0
        Dim i As Integer

        For i = 0 To 22
            Suma = Suma + Asc(cadena.Substring(i, 1))
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        ' The remainder of a mod 17 lies between 0 and 16, while Hex gives one digit only for
        ' values 0 to 15, so 16 is folded to 0. For example, a sum of 2000 gives 11, which becomes
        ' "B", and a sum of 50 gives 16, which becomes "0". Every helper below repeats this step.
        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial2(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' The `^` operator works in Double, so each squared code is added as a Double and
            ' converted back to Long when stored in suma.
            Suma = Suma + (Asc(cadena.Substring(i, 1))) ^ 2
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial3(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' Doubling every code before summing.
            Suma = Suma + (Asc(cadena.Substring(i, 1)) * 2)
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial4(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' Each code is weighted by its position, so the character at index 0 contributes
            ' nothing and index 22 is multiplied by 22.
            Suma = Suma + (Asc(cadena.Substring(i, 1)) * i)
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial5(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' The weight falls from 19 at index 0 to 0 at index 19 and becomes negative after
            ' that.
            suma = suma + (Asc(cadena.Substring(i, 1)) * (20 - 1 - i))
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial6(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22

            ' Even positions add the plain code and odd positions add the squared code. Serial7
            ' uses the opposite pattern.
            If i Mod 2 = 0 Then
                suma = suma + (Asc(cadena.Substring(i, 1)))
            Else
                suma = suma + ((Asc(cadena.Substring(i, 1))) ^ 2)
            End If

        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial7(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22

            ' Mirror of Serial6: even positions are squared and odd positions are added as they
            ' are.
            If i Mod 2 = 0 Then
                suma = suma + ((Asc(cadena.Substring(i, 1))) ^ 2)
            Else
                suma = suma + (Asc(cadena.Substring(i, 1)))
            End If

        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial8(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' Weight is the square of the position, from 0 at index 0 up to 484 at index 22.
            suma = suma + ((Asc(cadena.Substring(i, 1)) * (i ^ 2)))
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial9(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22

            ' Indices 0 to 20 multiply their code by the next character's code. Indices 21 and 22
            ' wrap around and multiply by the code at index 0, so the last position paired with a
            ' next character is 20 with 21.
            If i < 21 Then
                suma = suma + ((Asc(cadena.Substring(i, 1)) * (Asc(cadena.Substring(i + 1, 1)))))
            Else
                suma = suma + ((Asc(cadena.Substring(i, 1)) * (Asc(cadena.Substring(0, 1)))))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial10(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            If i < 21 Then
                ' Same pairing as Serial9, but the partner code is squared.
                suma = suma + ((Asc(cadena.Substring(i, 1)) * (Asc(cadena.Substring(i + 1, 1)) ^ 2)))
            Else
                suma = suma + ((Asc(cadena.Substring(i, 1)) * (Asc(cadena.Substring(0, 1)) ^ 2)))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial11(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            If i < 21 Then

                ' Same pairing as Serial9, but the current code is squared.
                suma = suma + (((Asc(cadena.Substring(i, 1)) ^ 2) * (Asc(cadena.Substring(i + 1, 1)))))
            Else


                suma = suma + (((Asc(cadena.Substring(i, 1)) ^ 2) * (Asc(cadena.Substring(0, 1)))))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)


    End Function

    Private Function Serial12(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            suma = suma + (Asc(cadena.Substring(i, 1)))
        Next i
        ' Squares the total before the modulus. For example, a total of 2000 becomes 4,000,000,
        ' whose remainder mod 17 is 2, giving "2".
        suma = CInt(suma ^ 2)

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial13(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' Weight is position plus one, so it runs from 1 to 23 and no character drops out.
            suma = suma + (((Asc(cadena.Substring(i, 1)) * (i + 1))))
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial14(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' Indices 0 to 19 pair with the character two places ahead, reaching at most index 21.
            ' Indices 20, 21 and 22 pair instead with index i - 17, that is 3, 4 and 5.
            If (i) < 20 Then
                suma = suma + (((Asc(cadena.Substring(i, 1)) * (Asc(cadena.Substring(i + 2, 1))))))
            Else
                suma = suma + (((Asc(cadena.Substring(i, 1)) * (Asc(cadena.Substring(i - 19 + 2, 1))))))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial15(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' Even positions use the weight 19 - i and odd positions use i. Serial16 swaps the two
            ' rules.
            If (i Mod 2 = 0) Then
                suma = suma + (((Asc(cadena.Substring(i, 1)) * (20 - i - 1))))
            Else
                suma = suma + (((Asc(cadena.Substring(i, 1)) * (i))))
            End If

        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial16(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            ' Mirror of Serial15: even positions are weighted by i and odd positions by 19 - i.
            If (i Mod 2 = 0) Then
                suma = suma + (((Asc(cadena.Substring(i, 1)) * i)))
            Else
                suma = suma + (((Asc(cadena.Substring(i, 1)) * (20 - 1 - i))))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial17(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            If (i Mod 2 = 0) Then
                ' Even positions are multiplied by 4 and odd positions by 5. Over indices 0 to 22
                ' there are 12 even and 11 odd positions.
                suma = suma + (((Asc(cadena.Substring(i, 1)) * (4))))
            Else
                suma = suma + (((Asc(cadena.Substring(i, 1)) * (5))))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial18(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22
            If (i Mod 2 = 0) Then
                ' Raises each code to the 4th or 5th power in Double arithmetic, depending on
                ' parity, and adds it to the Long sum.
                suma = suma + ((Asc(cadena.Substring(i, 1)) ^ (4)))
            Else
                suma = suma + ((Asc(cadena.Substring(i, 1)) ^ (5)))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial19(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22

            If (i Mod 2 = 0) Then
                ' Adds a constant per character instead of multiplying. With 12 even and 11 odd
                ' positions, the total equals the plain code sum plus 12×4 + 11×5 = 103.
                suma = suma + (Asc(cadena.Substring(i, 1)) + (4))
            Else
                suma = suma + (Asc(cadena.Substring(i, 1)) + (5))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

    Private Function Serial20(cadena As String) As String
        Dim suma As Long
        Suma = 0

        For i As Integer = 0 To 22

            If (i Mod 2 = 0) Then
                ' Even positions use (code + 4) × i, so index 0 contributes 0. Odd positions use
                ' (code + 5) × (i + 1), so index 1 is weighted by 2.
                suma = suma + ((Asc(cadena.Substring(i, 1)) + (4)) * i)
            Else
                suma = suma + ((Asc(cadena.Substring(i, 1)) + (5)) * (i + 1))
            End If
        Next i

        Dim resto As Long
        resto = suma Mod 17

        Dim serial As Long

        If resto > 15 Then
            serial = resto - 16
        Else
            serial = resto
        End If
        Return Hex(serial)

    End Function

End Module
