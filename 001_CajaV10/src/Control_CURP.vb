''' <summary>
''' Validates CURP identity codes along two paths. ValidaCURP checks an entered code position by
''' position and ends with the check digit from DigVerCurp. VerificaCURP rebuilds a reference code
''' from name, surnames, birth date, sex and state key with GeneraCURV, compares the two with
''' CURP_VS_CURV and lets Reglas_CURP_VS_CURV turn the resulting 1/0 mask into a pass or the first
''' failing field. The character-class helpers, the ValidaSolo wrappers and the two state-key tables
''' support both paths. DatosCode_to_TEXTBOX and ValidaCodeGobCURP work on the HTML text of a lookup
''' page: the second classifies the page, and the first copies its input values into the shared
''' public _Gob fields, which callers read afterwards. Apart from CorrijeCURP's input box, dialogs
''' appear only when a caller passes True or a non-empty message.
''' </summary>
Module Control_CURP
    Public CodeCurp As String = ""
    Public ValidaCapturaCURP As String = False
    ''' <summary>
    ''' The _Gob fields are written only by DatosCode_to_TEXTBOX, and only for markers it finds. A
    ''' field whose marker is missing from a later page keeps the value from the earlier page.
    ''' </summary>
    Public CURP_Gob As String = ""
    Public NOMBRE_Gob As String = ""
    Public PATERNO_Gob As String = ""
    Public MATERNO_Gob As String = ""
    Public EDO_NAC_Gob As String = ""
    Public FECHA_NAC_Gob As String = ""
    Public SEXO_Gob As String = ""
    Public RFC_Fiscal As String = ""
    Public RespValidaCurp As String
    ''' <summary>
    ''' Returns Palabra unchanged unless MalasPalabras lists it. When it is listed, the second
    ''' letter becomes X and letters 1, 3 and 4 stay, so RATA gives RXTA. Characters past the fourth
    ''' are dropped on that path.
    ''' </summary>
    Public Function RemplazaMalaPalabra(ByVal Palabra As String) As String
        Dim Letra1 As String
        Dim Letras34 As String
        Dim Letra5 As String
        If MalasPalabras(Palabra) = True Then
            Letra1 = Mid(Palabra, 1, 1)
            Letras34 = Mid(Palabra, 3, 2)
            Letra5 = Letra1 & "X" & Letras34
        Else
            Letra5 = Palabra
        End If
        RemplazaMalaPalabra = Letra5
    End Function
    ''' <summary>
    ''' Exact, case-sensitive lookup against a fixed table of 41 four-letter entries in slots 0 to
    ''' 40. Slots 41 to 99 are set to empty strings and are still scanned.
    ''' </summary>
    Public Function MalasPalabras(ByVal Palabra As String) As Boolean
        Dim Tabla(0 To 99) As String
        Dim z As Integer
        Dim j As Integer
        'BUCA MALAS PALABRAS
        Tabla(0) = "BUEI"
        Tabla(1) = "BUEY"
        Tabla(2) = "CACA"
        Tabla(3) = "CACO"
        Tabla(4) = "CAGA"
        Tabla(5) = "CAGO"
        Tabla(6) = "CAKA"
        Tabla(7) = "CAKO"
        Tabla(8) = "COGE"
        Tabla(9) = "COJA"
        Tabla(10) = "KOGE"
        Tabla(11) = "KOJO"
        Tabla(12) = "KAKA"
        Tabla(13) = "KULO"
        Tabla(14) = "MAME"
        Tabla(15) = "MAMO"
        Tabla(16) = "MEAR"
        Tabla(17) = "MEAS"
        Tabla(18) = "MEON"
        Tabla(19) = "MION"
        Tabla(20) = "COJE"
        Tabla(21) = "COJI"
        Tabla(22) = "COJO"
        Tabla(23) = "CULO"
        Tabla(24) = "FETO"
        Tabla(25) = "GUEY"
        Tabla(26) = "JOTO"
        Tabla(27) = "KACA"
        Tabla(28) = "KACO"
        Tabla(29) = "KAGA"
        Tabla(30) = "KAGO"
        Tabla(31) = "MOCO"
        Tabla(32) = "MULA"
        Tabla(33) = "PEDA"
        Tabla(34) = "PEDO"
        Tabla(35) = "PENE"
        Tabla(36) = "PUTA"
        Tabla(37) = "PUTO"
        Tabla(38) = "QULO"
        Tabla(39) = "RATA"
        Tabla(40) = "RUIN"
        For z = 41 To 99
            Tabla(z) = ""
        Next
        ' Stays False unless some slot equals Palabra. Because the trailing slots are empty, an
        ' empty Palabra also returns True.
        MalasPalabras = False
        For j = 0 To 99
            If Palabra = Tabla(j) Then
                MalasPalabras = True
                Exit For
            End If
        Next

    End Function
    ''' <summary>
    ''' Rebuilds the code from the person's data and checks it against the given CURP. The Boolean
    ''' comes from Reglas_CURP_VS_CURV, which shows the first failing field when MBox is True. No
    ''' return type is declared, so callers receive it as Object.
    ''' </summary>
    Public Function VerificaCURP(ByVal CURP As String, ByVal MBox As Boolean, ByVal Nombre_s As String, ByVal ApePaterno As String, ByVal ApeMaterno As String, ByVal Fecha As Date, ByVal Sexo As String, ByVal ClaveEstNac As String)
        Dim Verificada As Boolean
        Dim CURV As String
        Dim ResCURPvsCURV As String

        CURV = GeneraCURV(Nombre_s, ApePaterno, ApeMaterno, Fecha, Sexo, ClaveEstNac)
        ' If either code is not exactly 18 characters, the mask comes back empty, and
        ' Reglas_CURP_VS_CURV then fails only at its final length check.
        ResCURPvsCURV = CURP_VS_CURV(CURP, CURV)
        Verificada = Reglas_CURP_VS_CURV(ResCURPvsCURV, MBox)
        VerificaCURP = Verificada
    End Function
    ''' <summary>
    ''' Checks the format in a fixed order and stops at the first failure: positions 1–4 pass
    ''' ValidaSoloLetras, 5–10 pass ValidaSoloNumeros, 11 is H or M, 12–13 pass the letter check and
    ''' the state-key table, 14–16 pass the letter check, 17 is a digit or uppercase letter, and 18
    ''' matches the check digit. Both branches run the same checks; MBoxErr only decides whether
    ''' failures are shown.
    ''' </summary>
    Public Function ValidaCURP(ByVal CURP As String, ByVal MBoxErr As Boolean) As Boolean
        Dim Index As Integer
        ' Slots 1 to 18 hold single characters by position, and slot 0 is reused as scratch for
        ' each multi-character slice. Mid returns empty text past the end, so a short code fills
        ' the tail with empty strings instead of failing here.
        Dim Digitos(0 To 18) As String
        Dim Verificada As Boolean
        For Index = 1 To 18
            Digitos(Index) = Mid(CURP, Index, 1)
        Next
        ' Length is never tested up front. An empty position 11 or 17 fails its own check, and
        ' ValidaDigVerifCURP rejects anything that is not exactly 18 characters.
        Verificada = False
        'Consulta Mensajes: Si o No
        If MBoxErr = True Then
            If ValidaSoloLetras(Mid(CURP, 1, 4), "La CURP solo puede tener letras en sus primeros 4 Digitos") = False Then

                Verificada = False


            Else
                'Los siguientes 6 dig  Pasan a Numeros
                Digitos(0) = Mid(CURP, 5, 6)
                ' The message is built before the call, so Mid is used to allow codes shorter
                ' than 11 characters.
                If ValidaSoloNumeros(Digitos(0), "La CURP solo puede tener Numeros en los Digitos " & Mid(CURP, 1, 4) & "-" & Digitos(0) & "-" & Mid(CURP, 12)) = False Then

                    Verificada = False


                Else
                    'ValidaSexo
                    If Digitos(11) <> "H" And Digitos(11) <> "M" Then
                        MsgBox("El Digito " & Mid(CURP, 1, 10) & "-" & Digitos(11) & "-" & Mid(CURP, 13) & " No es válido,")
                        Verificada = False
                    Else


                        'Los siguientes 2 Digitos son letras
                        Digitos(0) = Mid(CURP, 12, 2)
                        ' Positions 12–13 must first pass the letter check and then
                        ' ValidaEstNacCURP. That function compares them only with the 33 keys of
                        ' LugNacCURP, so the foreign keys in LugNacCURV are rejected here.
                        If ValidaSoloLetras(Digitos(0), "Los Digitos " & CURP.Substring(11) & "-" & Digitos(0) & "-" & Mid(CURP, 14, 5) & " No son válidos") = False Then

                            Verificada = False


                        Else
                            'Validar la clave del Estado de Nacimiento
                            If ValidaEstNacCURP(CURP) = False Then

                                MsgBox("Los Digitos " & CURP.Substring(11) & "-" & Digitos(0) & "-" & Mid(CURP, 14, 5))
                                Verificada = False
                            Else
                                'Ya paso la Clave del Edo de Nac, Checamos los siguientes 3 digitos
                                Digitos(0) = Mid(CURP, 14, 3)
                                If ValidaSoloLetras(Digitos(0), "Los Digitos " & CURP.Substring(13) & "-" & Digitos(0) & "-" & Mid(CURP, 17, 2)) = False Then

                                    Verificada = False
                                Else
                                    'Ya paso las primeras consonantes internas, Tenemos que checar el digito 17
                                    Digitos(0) = Mid(CURP, 17, 1)
                                    ' A letter O in position 17 is taken as a mistyped zero. The
                                    ' local CURP is rebuilt from its first 16 characters, a 0 and
                                    ' position 18, and the later pattern and check-digit tests run
                                    ' on that copy. CURP is passed ByVal, so the caller's string
                                    ' is unchanged.
                                    If Digitos(0) = "o" Or Digitos(0) = "O" Then
                                        Digitos(0) = Mid(CURP, 18, 1)
                                        CURP = CURP.Substring(0, 16) & "0" & Digitos(0)
                                        MsgBox("El digito " & CURP.Substring(16) & "-" & Digitos(0) & "- que ha Introducido No es válido, seguramente se trata de un -0- Lo hemos Cambiado por" & " 0")
                                    End If
                                    ' Re-read after the possible replacement, so an O never
                                    ' reaches the pattern test.
                                    Digitos(0) = Mid(CURP, 17, 1)
                                    ' Position 17 must be a digit or an uppercase letter.
                                    If Not (Digitos(0) Like "[0-9A-Z]") Then
                                        MsgBox("El Digito " & CURP.Substring(16) & "-" & Digitos(0) & "-" & Mid(CURP, 18, 1) & " No es válido")
                                        Verificada = False
                                    Else
                                        ' This is the last gate, and the only one that requires
                                        ' exactly 18 characters.
                                        If ValidaDigVerifCURP(CURP) = False Then
                                            MsgBox("Ésta CURP no ha sido Validada correctamente, verifique el último dígito")
                                            Verificada = False
                                        Else
                                            Verificada = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Else
            ' Silent branch: the same sequence of checks with empty messages. ValidaSoloLetras and
            ' ValidaSoloNumeros raise no dialog here, and the O-to-0 replacement happens without
            ' notice.
            If ValidaSoloLetras(Mid(CURP, 1, 4), "") = False Then

                Verificada = False


            Else
                'Los siguientes 6 dig  Pasan a Numeros
                Digitos(0) = Mid(CURP, 5, 6)
                If ValidaSoloNumeros(Digitos(0), "") = False Then

                    Verificada = False


                Else
                    'ValidaSexo
                    If Digitos(11) <> "H" And Digitos(11) <> "M" Then
                        Verificada = False
                    Else

                        'Los siguientes 2 Digitos son letras
                        Digitos(0) = Mid(CURP, 12, 2)
                        If ValidaSoloLetras(Digitos(0), "") = False Then

                            Verificada = False


                        Else
                            'Validar la clave del Estado de Nacimiento
                            If ValidaEstNacCURP(CURP) = False Then

                                Verificada = False
                            Else
                                'Ya paso la Clave del Edo de Nac, Checamos los siguientes 3 digitos
                                Digitos(0) = Mid(CURP, 14, 3)
                                If ValidaSoloLetras(Digitos(0), "") = False Then

                                    Verificada = False
                                Else
                                    'Ya paso las primeras consonantes internas, Tenemos que checar el digito 17
                                    Digitos(0) = Mid(CURP, 17, 1)
                                    If Digitos(0) = "o" Or Digitos(0) = "O" Then
                                        Digitos(0) = Mid(CURP, 18, 1)
                                        CURP = CURP.Substring(0, 16) & "0" & Digitos(0)
                                    End If
                                    Digitos(0) = Mid(CURP, 17, 1)
                                    If Not (Digitos(0) Like "[0-9A-Z]") Then
                                        Verificada = False
                                    Else
                                        If ValidaDigVerifCURP(CURP) = False Then
                                            Verificada = False
                                        Else
                                            Verificada = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        End If
        ValidaCURP = Verificada
    End Function
    ''' <summary>
    ''' Reads the mask from CURP_VS_CURV and fails on the first zero, in this order: position 1, 4,
    ''' 5 to 10, 11, 12 or 13, then 14–16, then 17 and 18, and last a length other than 18.
    ''' Positions 2 and 3 are never tested. For example, the mask 111101111111111111 fails with
    ''' ERROR#3 at position 5.
    ''' </summary>
    Public Function Reglas_CURP_VS_CURV(ByVal Resultado_CURP_VS_CURV As String, ByVal MBox As Boolean) As Boolean
        Dim Resultado As Boolean
        Resultado = False
        If Mid(Resultado_CURP_VS_CURV, 1, 1) = "0" Then
            If MBox = True Then
                MsgBox("El Apellido Paterno No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#1")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 4, 1) = "0" Then
            If MBox = True Then
                MsgBox("El Nombre NO Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#2")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 5, 1) = "0" Then
            If MBox = True Then
                MsgBox("La Fecha de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#3")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 6, 1) = "0" Then
            If MBox = True Then
                MsgBox("La Fecha de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#4")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 7, 1) = "0" Then
            If MBox = True Then
                MsgBox("La Fecha de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#5")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 8, 1) = "0" Then
            If MBox = True Then
                MsgBox("La Fecha de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#6")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 9, 1) = "0" Then
            If MBox = True Then
                MsgBox("La Fecha de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#7")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 10, 1) = "0" Then
            If MBox = True Then
                MsgBox("La Fecha de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#8")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 11, 1) = "0" Then
            If MBox = True Then
                MsgBox("El Sexo No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#9")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 12, 1) = "0" Or Mid(Resultado_CURP_VS_CURV, 13, 1) = "0" Then
            If MBox = True Then
                MsgBox("El Estado de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#10")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        ' The three inner-consonant positions fail only together. If any one of 14, 15 or 16 is 1,
        ' checking moves on to position 17.
        If Mid(Resultado_CURP_VS_CURV, 14, 1) = "0" And Mid(Resultado_CURP_VS_CURV, 15, 1) = "0" Then
            If Mid(Resultado_CURP_VS_CURV, 16, 1) = "0" Then
                If MBox = True Then
                    MsgBox("Los Datos de Nombre o Apellidos No Corresponden a la CURP, verifique sus datos Nuevamente", , "ERROR#11")
                End If
                Resultado = False
                Reglas_CURP_VS_CURV = Resultado
                Exit Function

            End If

        End If

        If Mid(Resultado_CURP_VS_CURV, 17, 1) = "0" Then
            If MBox = True Then
                MsgBox("El año de Nacimiento No Corresponde a la CURP, verifique sus datos Nuevamente", , "ERROR#12")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        If Mid(Resultado_CURP_VS_CURV, 18, 1) = "0" Then
            If MBox = True Then
                MsgBox("Esta CURP No es válida, verifique sus datos Nuevamente", , "ERROR#13")
            End If
            Resultado = False
            Reglas_CURP_VS_CURV = Resultado
            Exit Function
        End If
        ' An empty mask, as returned for inputs that are not 18 characters, gets past every Mid
        ' test above because Mid yields empty text. It is rejected only here.
        If Len(Resultado_CURP_VS_CURV) <> 18 Then
            If MBox = True Then
                MsgBox("Esta CURP No es válida, verifique sus datos Nuevamente", , "ERROR#13")
            End If
            Reglas_CURP_VS_CURV = False
            Exit Function
        End If
        If MBox = True Then
            MsgBox("CURP VERIFICADA CORRECTAMENTE")
        End If
        Resultado = True
        Reglas_CURP_VS_CURV = Resultado

    End Function
    ''' <summary>
    ''' Builds an 18-character mask in which position i is 1 when both codes have the same character
    ''' there and 0 otherwise. The comparison is exact and case-sensitive. For example, codes that
    ''' differ only in the sixth character give 111110111111111111.
    ''' </summary>
    Public Function CURP_VS_CURV(ByVal CURP As String, ByVal CURV As String) As String

        'Esta fucnión compara si la primer curp que le entreguemos es Similar a la segunda,  no importan que diferentes sean, por ende
        'no tienen que verificar ni validar la primera curp.
        'Mientras mas características coincidan mejor será la validación.
        Dim index As Integer
        Dim Res As String
        Dim Tmp As String
        Dim Acumulado As String

        Acumulado = ""

        ' A length other than 18 on either side returns an empty string, not a partial mask.
        If Len(CURP) < 18 Or Len(CURP) > 18 Then
            CURP_VS_CURV = Acumulado
            Exit Function
        End If

        If Len(CURV) < 18 Or Len(CURV) > 18 Then
            CURP_VS_CURV = Acumulado
            Exit Function
        End If

        ' Equal codes short-circuit to all ones, the same result the loop would produce.
        If CURP = CURV Then
            'SI SCOMPARACIÓN FUES TAL Q SON IGUALES LA CURP Q TENEMOS EN REGISTRO Y LA GENERADA POR EL NOMBRE Y ESAS COSAS SOLO SE 
            'ELMINA Y NO SE GENERA, NO SE PONE AHI POR QUE SI ERA VALIDO EL DIGITO FUE CREADO POR EL ALGORITMO MATEMATICO
            Acumulado = "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1" & "1"
        Else
            For index = 1 To 18
                Tmp = Mid(CURP, index, 1)
                If Tmp = Mid(CURV, index, 1) Then
                    Res = "1"
                Else
                    Res = "0"
                End If
                Acumulado = Acumulado & Res
            Next
        End If
        Acumulado = Trim(Acumulado)
        CURP_VS_CURV = Acumulado

    End Function
    ''' <summary>
    ''' Shows an input box prefilled with the CURP and returns the edited text in uppercase.
    ''' Pressing Cancel makes InputBox return an empty string, so the result is empty.
    ''' </summary>
    Public Function CorrijeCURP(ByVal CURP As String) As String
        Dim Res As String
        Res = InputBox("Verifique y Corríja", "Digito Erróneo", CURP).ToUpper
        CorrijeCURP = Res
    End Function
    ''' <summary>
    ''' Compares DigVerCurp of the first 17 characters with Val of the 18th. Val gives 0 for a
    ''' non-digit, so a letter in position 18 matches only when the computed digit is 0.
    ''' </summary>
    Public Function ValidaDigVerifCURP(ByVal CURP As String) As Boolean
        If Len(CURP) = 18 Then
            If DigVerCurp(Mid(CURP, 1, 17)) = Val(Mid(CURP, 18, 1)) Then

                ValidaDigVerifCURP = True
            Else
                ValidaDigVerifCURP = False

            End If
        Else
            ValidaDigVerifCURP = False

        End If
    End Function
    ''' <summary>
    ''' True as soon as one character has an Asc code from 47 to 57, which covers the digits and the
    ''' slash. Empty input gives False.
    ''' </summary>
    Public Function HayNum(ByVal Cadena As String) As Boolean
        Dim Index As Integer
        HayNum = False
        For Index = 1 To Len(Cadena)
            If Asc(Mid(Cadena, Index, 1)) >= 47 And Asc(Mid(Cadena, Index, 1)) <= 57 Then
                HayNum = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Looks for a code from 65 to 122 outside 91–96, that is A–Z or a–z. A code inside 91–96
    ''' resets the flag and the scan continues.
    ''' </summary>
    Public Function HayLetra(ByVal Cadena As String) As Boolean
        Dim Index As Integer
        HayLetra = False
        For Index = 1 To Len(Cadena)
            If Asc(Mid(Cadena, Index, 1)) >= 65 And Asc(Mid(Cadena, Index, 1)) <= 122 Then
                HayLetra = True
                If Asc(Mid(Cadena, Index, 1)) >= 91 And Asc(Mid(Cadena, Index, 1)) <= 96 Then
                    HayLetra = False
                End If
                If HayLetra = True Then Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Flags codes below 47, above 122, or from 91 to 96, and scans the whole string without
    ''' stopping early. Codes 58 to 64 (colon through @) are not flagged, nor are digits or ASCII
    ''' letters.
    ''' </summary>
    Public Function HayCharsEspeciales(ByVal Cadena As String) As Boolean
        Dim Index As Integer
        HayCharsEspeciales = False
        For Index = 1 To Len(Cadena)
            If Asc(Mid(Cadena, Index, 1)) < 47 Or Asc(Mid(Cadena, Index, 1)) > 122 Then
                HayCharsEspeciales = True
            ElseIf Asc(Mid(Cadena, Index, 1)) >= 91 And Asc(Mid(Cadena, Index, 1)) <= 96 Then
                HayCharsEspeciales = True
            End If
        Next

    End Function
    ''' <summary>
    ''' Rejects text that holds a code from 47 to 57 or a flagged special code, showing Mensaje
    ''' first when it is not empty. Everything else passes, including empty text and codes 58 to 64.
    ''' </summary>
    Public Function ValidaSoloLetras(ByVal Cadena As String, ByVal Mensaje As String) As Boolean
        If HayNum(Cadena) = True Then
            If Mensaje <> "" Then
                MsgBox(Mensaje)
            End If
            ValidaSoloLetras = False
            Exit Function
        Else
            If HayCharsEspeciales(Cadena) = True Then
                If Mensaje <> "" Then
                    MsgBox(Mensaje)
                End If
                ValidaSoloLetras = False
                Exit Function
            End If
        End If
        ValidaSoloLetras = True
    End Function
    ''' <summary>
    ''' Single-character variant that only tests HayNum; special characters are not checked.
    ''' </summary>
    Public Function ValidaSoloLetra(ByVal Caracter As Char, ByVal Mensaje As String) As Boolean
        If HayNum(Caracter) = True Then
            If Mensaje <> "" Then MsgBox(Mensaje)
            ValidaSoloLetra = False
            Exit Function
        End If
        ValidaSoloLetra = True
    End Function
    ''' <summary>
    ''' Single-character variant that only tests HayLetra; special characters are not checked.
    ''' </summary>
    Public Function ValidaSoloNumero(ByVal Caracter As Char, ByVal Mensaje As String) As Boolean
        If HayLetra(Caracter) = True Then
            If Mensaje <> "" Then MsgBox(Mensaje)
            ValidaSoloNumero = False
            Exit Function
        End If
        ValidaSoloNumero = True
    End Function
    ''' <summary>
    ''' Rejects ASCII letters and flagged special codes. Digits, the slash, codes 58 to 64 and empty
    ''' text all pass.
    ''' </summary>
    Public Function ValidaSoloNumeros(ByVal Cadena As String, ByVal Mensaje As String) As Boolean
        If HayLetra(Cadena) = True Then
            If Mensaje <> "" Then MsgBox(Mensaje)
            ValidaSoloNumeros = False
            Exit Function
        Else
            If HayCharsEspeciales(Cadena) = True Then
                If Mensaje <> "" Then MsgBox(Mensaje)
                ValidaSoloNumeros = False
                Exit Function
            End If
        End If
        ValidaSoloNumeros = True
    End Function
    ''' <summary>
    ''' The same lookup as ValidaEstNacCURP, but against the five keys of LugNacCURV. The loop has
    ''' no early exit, so the result is True if any entry matched.
    ''' </summary>
    Public Function ValidaEstNacCURV(ByVal CURP As String) As Boolean
        Dim Index As Integer
        ValidaEstNacCURV = False
        For Index = 0 To 4
            If ExtractClaveLugarNacCURP(CURP) = ClaveLugNacCURV(Index) Then
                ValidaEstNacCURV = True

            End If
        Next
    End Function
    ''' <summary>
    ''' Loops over exactly the 33 entries of LugNacCURP (0 to 32). Each ClaveLugNacCURP call
    ''' rebuilds that table.
    ''' </summary>
    Public Function ValidaEstNacCURP(ByVal CURP As String) As Boolean
        Dim Index As Integer
        ValidaEstNacCURP = False
        For Index = 0 To 32
            If ExtractClaveLugarNacCURP(CURP) = ClaveLugNacCURP(Index) Then
                ValidaEstNacCURP = True

            End If
        Next
    End Function
    ''' <summary>
    ''' Concatenates the 17-character prefix: the four-letter key, the date part from
    ''' Control_Fechas.GeneraFecha6Dig, the sex letter, ClaveEstNac as given, the first inner
    ''' consonants of paternal surname, maternal surname and name, and the HomoclaveCURV character.
    ''' CURP_VS_CURV compares by position, so ClaveEstNac must be two characters and the date part
    ''' six for the later fields to line up.
    ''' </summary>
    Public Function GeneraCURV(ByVal Nombre_s As String, ByVal ApePaterno As String, ByVal ApeMaterno As String, ByVal Fecha As Date, ByVal Sexo As String, ByVal ClaveEstNac As String)
        Dim Digito As Object
        Digito = Genera1to4DigCURV(Nombre_s, ApePaterno, ApeMaterno) & Control_Fechas.GeneraFecha6Dig(Fecha) & CharSex(Sexo) & ClaveEstNac & PrimeraConsInter(ApePaterno) & PrimeraConsInter(ApeMaterno) & PrimeraConsInter(Nombre_s) & HomoclaveCURV(Fecha)
        ' DigVerCurp reads only the first 17 characters, and concatenating its integer result
        ' appends a single digit character.
        Digito = Digito & DigVerCurp(Digito)
        GeneraCURV = Digito

    End Function
    Public Function HomoclaveCURV(ByVal Fecha As Date) As Char
        ' Years before 2000 get "0" and years from 2000 on get "A". ValidaCURP accepts any
        ' digit or uppercase letter on position 17.
        If Fecha.Year < 2000 Then
            HomoclaveCURV = "0"
        Else
            HomoclaveCURV = "A"
        End If
    End Function
    ''' <summary>
    ''' Builds the key from four letters, taken after ApeNomSinArt has processed all three names.
    ''' They are the first letter of the paternal surname, its first vowel after position 1 (X if
    ''' none), the first letter of the maternal surname (X if empty) and the first letter of the
    ''' name. Vowel tests match uppercase only. With PEREZ, LOPEZ and JUAN left unchanged by
    ''' ApeNomSinArt, the key is PELJ.
    ''' </summary>
    Public Function Genera1to4DigCURV(ByVal Nombre_s As String, ByVal ApePaterno As String, ByVal ApeMaterno As String)
        Dim Digito As String
        Dim Primero As String
        Dim Index As Integer
        Dim IntTmp As String
        Dim Segundo As String
        Dim Tercero As String
        Dim Cuarto As String
        'ELIMINAMOS LOS POSIBLES ARTICULOS
        ApePaterno = Control_DatosPersonales.ApeNomSinArt(ApePaterno)
        ApeMaterno = Control_DatosPersonales.ApeNomSinArt(ApeMaterno)
        Nombre_s = Control_DatosPersonales.ApeNomSinArt(Nombre_s)
        Primero = Mid(ApePaterno, 1, 1)
        Digito = Primero
        Segundo = "X"
        ' Segundo is set back to X on each non-vowel, and the loop stops at the first vowel. A
        ' surname with no uppercase vowel after its first letter therefore yields X.
        For Index = 2 To Len(ApePaterno)
            IntTmp = Mid(ApePaterno, Index, 1)
            If IntTmp = "A" Then
                Segundo = "A"
                Exit For
            ElseIf IntTmp = "E" Then
                Segundo = "E"
                Exit For
            ElseIf IntTmp = "I" Then
                Segundo = "I"
                Exit For
            ElseIf IntTmp = "O" Then
                Segundo = "O"
                Exit For
            ElseIf IntTmp = "U" Then
                Segundo = "U"
                Exit For
            Else
                Segundo = "X"
            End If
        Next
        Digito = Digito & Segundo
        ApeMaterno = Trim(ApeMaterno)
        ' An empty maternal surname adds X here, so the four-letter key keeps its width.
        Tercero = Mid(ApeMaterno, 1, 1)
        If Tercero = "" Then Tercero = "X"
        Digito = Digito & Tercero
        Cuarto = Mid(Nombre_s, 1, 1)
        ' Only the first character of the name is added. If the four-letter result matches the
        ' MalasPalabras table, its second letter becomes X.
        Digito = RemplazaMalaPalabra(Digito & Cuarto)
        Genera1to4DigCURV = Digito

    End Function
    ''' <summary>
    ''' Only the exact uppercase text HOMBRE maps to H. Any other value, including empty or
    ''' lowercase text, maps to M.
    ''' </summary>
    Public Function CharSex(ByVal Sexo As String) As Char

        If Sexo = "HOMBRE" Then
            CharSex = "H"
        Else
            CharSex = "M"
        End If
    End Function
    ''' <summary>
    ''' Takes the first space-separated word after Trim and ApeNomSinArt. It returns the first
    ''' character after position 1 that is not an uppercase A, E, I, O or U, or X if there is none.
    ''' GARCIA gives R, and a one-letter or empty word gives X. Lowercase vowels count as consonants
    ''' here.
    ''' </summary>
    Public Function PrimeraConsInter(ByVal NomApe As String) As Char
        Dim Res() As String
        Dim Index As Integer
        Dim IntTmp As String
        Dim Consonant As String
        Dim IntTmp2 As Char
        NomApe = Trim(NomApe)
        NomApe = Control_DatosPersonales.ApeNomSinArt(NomApe)
        Res = Split(NomApe, " ")
        Res(0) = Trim(Res(0))
        Consonant = "X"
        For Index = 2 To Len(Res(0))
            IntTmp = Mid(Res(0), Index, 1)
            If IntTmp = "A" Then
                Consonant = "X"
            ElseIf IntTmp = "E" Then
                Consonant = "X"
            ElseIf IntTmp = "I" Then
                Consonant = "X"
            ElseIf IntTmp = "O" Then
                Consonant = "X"
            ElseIf IntTmp = "U" Then
                Consonant = "X"
            Else
                IntTmp2 = Mid(Res(0), Index, 1)
                PrimeraConsInter = IntTmp2
                Exit Function
            End If
        Next
        PrimeraConsInter = Consonant
    End Function
    ''' <summary>
    ''' Computes a weighted sum over the first 17 characters. Each character's IndexCadenaCurp value
    ''' is multiplied by a weight that starts at 18 and drops by one per position, down to 2. The
    ''' digit is 10 minus the sum mod 10, with 10 mapped to 0: a sum of 843 leaves 3 and gives 7,
    ''' and a sum of 840 gives 0.
    ''' </summary>
    Public Function DigVerCurp(ByVal Curp As String) As Integer
        Dim CurpParc As String
        Dim Tmp As Integer
        Dim DigValor As Long
        Dim Resid As Integer
        CurpParc = Mid(Curp, 1, 17)
        Tmp = 18
        DigValor = 0
        Dim Index As Integer
        For Index = 1 To Len(CurpParc)
            DigValor = DigValor + (IndexCadenaCurp(Mid(CurpParc, Index, 1)) * Tmp)
            Tmp -= 1
        Next
        Resid = CInt(DigValor Mod 10)
        DigVerCurp = (10 - Resid)
        If DigVerCurp = 10 Then
            DigVerCurp = 0

        End If
    End Function
    ''' <summary>
    ''' Returns the zero-based position of Caracter in a 37-character alphabet: the ten digits, then
    ''' A–Z with Ñ after N. So 0 is 0, A is 10, N is 23, Ñ is 24 and O is 25. A character that is
    ''' not found, such as a lowercase letter, leaves Index at 37 once the loop completes.
    ''' </summary>
    Public Function IndexCadenaCurp(ByVal Caracter As Char) As Integer
        Dim Cadena As String
        Dim Cad As String
        Dim Index As Integer

        Cadena = "0123456789ABCDEFGHIJKLMNÑOPQRSTUVWXYZ"

        For Index = 0 To Len(Cadena) - 1
            Cad = Mid(Cadena, Index + 1, 1)
            If Cad = Caracter Then
                Exit For
            End If
        Next
        IndexCadenaCurp = Index
    End Function
    ''' <summary>
    ''' Positions 12–13, the same slice that ValidaCURP checks as letters.
    ''' </summary>
    Public Function ExtractClaveLugarNacCURP(ByVal CURP As String) As String
        ExtractClaveLugarNacCURP = Mid$(CURP, 12, 2)
    End Function
    ''' <summary>
    ''' Returns the first two characters of a LugNacCURP entry, the key before the hyphen. An Index
    ''' outside 0 to 32 throws from the array access.
    ''' </summary>
    Public Function ClaveLugNacCURP(ByVal Index As Integer) As String
        ClaveLugNacCURP = Mid$(LugNacCURP(Index), 1, 2)
    End Function
    ''' <summary>
    ''' Same as ClaveLugNacCURP but for LugNacCURV, valid for Index 0 to 4 only.
    ''' </summary>
    Public Function ClaveLugNacCURV(ByVal Index As Integer) As String

        ClaveLugNacCURV = Mid$(LugNacCURV(Index), 1, 2)

    End Function
    ''' <summary>
    ''' Each entry is a two-letter key, a hyphen and a name, and only the key is compared elsewhere.
    ''' The array is rebuilt on every call.
    ''' </summary>
    Public Function LugNacCURP(ByVal Index As Integer) As String
        Dim sLugares(0 To 32) As String

        sLugares(0) = "AS-AGUASCALIENTES"
        sLugares(1) = "BC-BAJA CALIFORNIA"
        sLugares(2) = "BS-BAJA CALIFORNIA SUR"
        sLugares(3) = "CC-CAMPECHE"
        sLugares(4) = "CL-COAHUILA DE ZARAGOZA"
        sLugares(5) = "CM-COLIMA"
        sLugares(6) = "CS-CHIAPAS"
        sLugares(7) = "CH-CHIHUAHUA"
        sLugares(8) = "DF-DISTRITO FEDERAL"
        sLugares(9) = "DG-DURANGO"
        sLugares(10) = "GT-GUANAJUATO"
        sLugares(11) = "GR-GUERRERO"
        sLugares(12) = "HG-HIDALGO"
        sLugares(13) = "JC-JALISCO"
        sLugares(14) = "MC-MEXICO"
        sLugares(15) = "MN-MICHOACAN DE OCAMPO"
        sLugares(16) = "MS-MORELOS"
        sLugares(17) = "NT-NAYARIT"
        sLugares(18) = "NL-NUEVO LEON"
        sLugares(19) = "OC-OAXACA"
        sLugares(20) = "PL-PUEBLA"
        sLugares(21) = "QT-QUERETARO DE ARTEAGA"
        sLugares(22) = "QR-QUINTANA ROO"
        sLugares(23) = "SP-SAN LUIS POTOSI"
        sLugares(24) = "SL-SINALOA"
        sLugares(25) = "SR-SONORA"
        sLugares(26) = "TC-TABASCO"
        sLugares(27) = "TS-TAMAULIPAS"
        sLugares(28) = "TL-TLAXCALA"
        sLugares(29) = "VZ-VERACRUZ"
        sLugares(30) = "YN-YUCATAN"
        sLugares(31) = "ZS-ZACATECAS"
        sLugares(32) = "NE-NACIDO EN EL EXTRANJERO"

        LugNacCURP = sLugares(Index)

    End Function
    ''' <summary>
    ''' Five foreign keys in the same key-hyphen-name layout, read by ValidaEstNacCURV through
    ''' ClaveLugNacCURV.
    ''' </summary>
    Public Function LugNacCURV(ByVal Index As Integer) As String
        Dim sLugares(0 To 4) As String

        sLugares(0) = "GU-GUATEMALA"
        sLugares(1) = "SV-EL SALVADOR"
        sLugares(2) = "US-ESTADOS UNIDOS DE NA"
        sLugares(3) = "UY-URUGUAY"
        sLugares(4) = "VE-VENEZUELA"

        LugNacCURV = sLugares(Index)

    End Function
    ''' <summary>
    ''' Scans the page text at every position for seven markers of the form field name, quote,
    ''' space, value=. It copies the text between the next quote and the one after it into the
    ''' matching _Gob field, starting at marker length plus one. Example: strNombre (a 17-character
    ''' marker) at position 1 has its opening quote at 18, so a closing quote at 23 yields Mid from
    ''' 19 for 4 characters, such as JUAN.
    ''' </summary>
    Public Function DatosCode_to_TEXTBOX(ByVal CodigoWeb As String) As Boolean
        Dim index As Integer
        Dim Comilla As String
        Dim indexNOMBRE_Gob As Integer
        Dim indexPATERNO_Gob As Integer
        Dim indexMATERNO_Gob As Integer
        Dim indexSEXO_Gob As Integer
        Dim indexEDO_NAC_Gob As Integer
        Dim indexFECHA_NAC_Gob As Integer
        Dim indexCURP_Gob As Integer
        Comilla = Chr(34)
        Try

            ' Mid past the end returns shorter text, so markers near the end do not throw. A
            ' marker found more than once leaves the last value in its field.
            For index = 1 To Len(CodigoWeb)
                If Mid(CodigoWeb, index, 17) = "strNombre" & Comilla & " value=" Then
                    ' If no closing quote follows, this loop ends without assigning, and the field
                    ' keeps its earlier value.
                    For indexNOMBRE_Gob = index + 18 To Len(CodigoWeb)
                        If Mid(CodigoWeb, indexNOMBRE_Gob, 1) = Comilla Then
                            NOMBRE_Gob = Mid(CodigoWeb, index + 18, indexNOMBRE_Gob - index - 18)
                            Exit For
                        End If
                    Next
                ElseIf Mid(CodigoWeb, index, 25) = "strPrimerApellido" & Comilla & " value=" Then
                    For indexPATERNO_Gob = index + 26 To Len(CodigoWeb)
                        If Mid(CodigoWeb, indexPATERNO_Gob, 1) = Comilla Then
                            PATERNO_Gob = Mid(CodigoWeb, index + 26, indexPATERNO_Gob - index - 26)
                            Exit For
                        End If
                    Next
                ElseIf Mid(CodigoWeb, index, 24) = "strSegundoAplido" & Comilla & " value=" Then
                    For indexMATERNO_Gob = index + 25 To Len(CodigoWeb)
                        If Mid(CodigoWeb, indexMATERNO_Gob, 1) = Comilla Then
                            MATERNO_Gob = Mid(CodigoWeb, index + 25, indexMATERNO_Gob - index - 25)
                            Exit For
                        End If
                    Next
                ElseIf Mid(CodigoWeb, index, 15) = "strSexo" & Comilla & " value=" Then
                    For indexSEXO_Gob = index + 16 To Len(CodigoWeb)
                        If Mid(CodigoWeb, indexSEXO_Gob, 1) = Comilla Then
                            SEXO_Gob = Mid(CodigoWeb, index + 16, indexSEXO_Gob - index - 16)
                            Exit For
                        End If
                    Next
                ElseIf Mid(CodigoWeb, index, 17) = "strCveEnt" & Comilla & " value=" Then
                    For indexEDO_NAC_Gob = index + 18 To Len(CodigoWeb)
                        If Mid(CodigoWeb, indexEDO_NAC_Gob, 1) = Comilla Then
                            EDO_NAC_Gob = Mid(CodigoWeb, index + 18, indexEDO_NAC_Gob - index - 18)
                            Exit For
                        End If
                    Next
                ElseIf Mid(CodigoWeb, index, 26) = "strFechanacimiento" & Comilla & " value=" Then
                    For indexFECHA_NAC_Gob = index + 27 To Len(CodigoWeb)
                        If Mid(CodigoWeb, indexFECHA_NAC_Gob, 1) = Comilla Then
                            FECHA_NAC_Gob = Mid(CodigoWeb, index + 27, indexFECHA_NAC_Gob - index - 27)
                            Exit For
                        End If
                    Next
                ElseIf Mid(CodigoWeb, index, 15) = "strCurp" & Comilla & " value=" Then
                    For indexCURP_Gob = index + 16 To Len(CodigoWeb)
                        If Mid(CodigoWeb, indexCURP_Gob, 1) = Comilla Then
                            CURP_Gob = Mid(CodigoWeb, index + 16, indexCURP_Gob - index - 16)
                            Exit For
                        End If
                    Next
                End If
            Next

            ' True only means no exception occurred, not that any field was found.
            DatosCode_to_TEXTBOX = True
        Catch ex As Exception
            DatosCode_to_TEXTBOX = False
        End Try
    End Function
    ''' <summary>
    ''' Classifies page text by whichever marker appears first: strCurp= returns True, the eCurp
    ''' title tag returns a message string, and neither, or text under 20 characters, returns False.
    ''' No return type is declared, so the Object result may be Boolean or String, and callers must
    ''' handle both.
    ''' </summary>
    Public Function ValidaCodeGobCURP(ByVal CodigoWeb As String)
        Dim index As Integer
        Try
            If Len(CodigoWeb) < 20 Then
                ValidaCodeGobCURP = False
                Exit Function
            End If
            For index = 1 To Len(CodigoWeb)
                If Mid(CodigoWeb, index, 8) = "strCurp=" Then
                    ValidaCodeGobCURP = True
                    Exit Function
                ElseIf Mid(CodigoWeb, index, 20) = "<title>eCurp</title>" Then
                    ValidaCodeGobCURP = "ÉSTA CURP NO SE ENCONTRO EN LA BASE DE DATOS DE GOBIERNO"
                    Exit Function

                End If
            Next
            ValidaCodeGobCURP = False
        Catch ex As Exception
            ValidaCodeGobCURP = False
        End Try

    End Function
End Module
