''' <summary>
''' Provides a whole-word lookup against a string list and a reversible text scramble keyed by an
''' integer from 0 to 30. Encriptar reverses the text and then lowers every character code by the
''' key through EcuaEncripta. Dencriptar undoes this in the opposite order, raising the codes
''' through DecuaEncripta and then reversing. Both calls need the same key for the round trip to
''' give back the original text.
''' </summary>
Module Control_Cadenas

        ''' <summary>
        ''' Scans the whole list without stopping at the first match; returns True if any element
        ''' equals Cadena under the = comparison, and False for an empty list.
        ''' </summary>
        Function Cadena_Vs_Lista(ByVal Cadena As String, ByVal Lista() As String) As Boolean
            Dim Z As Integer
            Dim ReturnVar As Boolean = False
            For Z = 0 To Lista.Length - 1
                If Cadena = Lista(Z) Then
                    ReturnVar = True
                End If
            Next
            Cadena_Vs_Lista = ReturnVar
        End Function

        Function Encriptar(ByVal Texto As String, ByVal Llave As Integer) As String
            ' A key outside 0–30 shows a message and returns an empty string, which the caller
            ' cannot tell apart from the result of scrambling an empty text.
            If Llave < 0 Or Llave > 30 Then
                MsgBox("La Llave debe comprender un número del 0 al 30")
                Encriptar = ""
                Exit Function
            End If

            Dim Final As String = ""
            Dim Temp_Txt As String = Texto
            Dim Y As Integer
            ' Each pass moves the last remaining character onto the end of Final, so the loop
            ' reverses the text; for example "AB" becomes "BA".
            For Y = 1 To Len(Temp_Txt)
                Final = Final & Right(Temp_Txt, 1)
                Temp_Txt = Left(Temp_Txt, Len(Temp_Txt) - 1)
            Next
            Final = EcuaEncripta(Final, Llave)
            Encriptar = Final
        End Function

        Function Dencriptar(ByVal Texto As String, ByVal Llave As Integer) As String
            If Llave < 0 Or Llave > 30 Then
                MsgBox("La Llave debe comprender un número del 0 al 30")
                Dencriptar = ""
                Exit Function
            End If

            Dim Final As String = ""
            ' Codes are restored before reversing, the mirror of Encriptar's order: with key 1,
            ' "A@" becomes "BA" and then "AB".
            Dim Temp_Txt As String = DecuaEncripta(Texto, Llave)
            Dim Y As Integer
            For Y = 1 To Len(Temp_Txt)
                Final = Final & Right(Temp_Txt, 1)
                Temp_Txt = Left(Temp_Txt, Len(Temp_Txt) - 1)
            Next
            Dencriptar = Final
        End Function

        Function EcuaEncripta(ByVal Texto As String, ByVal Llave As Integer) As String
            Dim NewChar As String = ""
            Dim ASCII As Integer = 0
            Dim Nuevo As Integer = 0
            Dim TextChar As String = ""
            Dim Final As String = ""
            Dim j As Integer
            For j = 1 To Len(Texto)
                TextChar = Mid$(Texto, j, 1)
                ASCII = Asc(TextChar)
                ' With key 1, "B" (66) becomes "A" (65); DecuaEncripta adds the key back.
                Nuevo = Val(ASCII) - Llave
                NewChar = Chr(Nuevo)
                Final = Final & NewChar
            Next
            EcuaEncripta = Final
        End Function

        Function DecuaEncripta(ByVal Texto As String, ByVal Llave As Integer) As String
            Dim NewChar As String = ""
            Dim ASCII As Integer = 0
            Dim Nuevo As Integer = 0
            Dim TextChar As String = ""
            Dim Final As String = ""
            Dim j As Integer
            For j = 1 To Len(Texto)
                TextChar = Mid$(Texto, j, 1)
                ASCII = Asc(TextChar)
                Nuevo = Val(ASCII) + Llave
                NewChar = Chr(Nuevo)
                Final = Final & NewChar
            Next
            DecuaEncripta = Final
        End Function

End Module
