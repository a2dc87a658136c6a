Module Control_Objetos
    Public TipoUNFO10 As String

    ''' <summary>
    ''' Setting KeyChar to Chr(0) replaces the typed character.
    ''' </summary>
    Public Sub FiltraDatCURP(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'Teclas a ADMITIR...

        If (Asc(e.KeyChar) <> 8) Then 'Permitimos la tecla BORRAR

            'Caracteres de la [ a la ` NO ADMITIDOS
            If (Asc(e.KeyChar) >= 91 And Asc(e.KeyChar) <= 96) Then
                e.KeyChar = Chr(0)
            End If

            'Caracteres de la : a la @ NO ADMITIDOS
            If (Asc(e.KeyChar) >= 58 And Asc(e.KeyChar) <= 64) Then
                e.KeyChar = Chr(0)
            End If

            'Caracteres del 0 al 47 y del 123 en adelante NO ADMITIDOS
            If (Asc(e.KeyChar) <= 47 Or Asc(e.KeyChar) >= 123) Then
                ' After these three checks only 0-9, A-Z and a-z remain. Backspace never reaches
                ' them.
                e.KeyChar = Chr(0)
            End If

        End If

        'Si se presiona una tecla en minúscula se convierte a MAYÚSCULAS
        e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)

    End Sub


    Public Sub FiltraLetrasMayus(ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal Espacios As Boolean)

        'Teclas a ADMITIR...

        If Not (e.KeyChar = "ñ") Then 'Permitimos el uso de la ñ
            ' ñ, Ñ and the period skip every check, and the final ToUpper turns ñ into Ñ.
            If Not (e.KeyChar = "Ñ") Then 'Permitimos el uso de la Ñ

                'Permitimos el uso del punto
                If Not (e.KeyChar = ".") Then

                    ' This range takes A-Z and a-z but also [ to ` (91-96) and { (123), which are
                    ' nulled below.
                    If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 123) Then
                        'Caracteres de la [ a la ` NO ADMITIDOS
                        If (Asc(e.KeyChar) >= 91 And Asc(e.KeyChar) <= 96) Then
                            e.KeyChar = Chr(0)
                        End If
                    ElseIf Espacios = True Then
                        ' Outside that range only backspace survives, plus space (32) when
                        ' Espacios is True.
                        If (Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 32) Then
                            e.KeyChar = Chr(0)
                        End If
                    Else
                        If (Asc(e.KeyChar) <> 8) Then 'Permitimos la tecla BORRAR
                            e.KeyChar = Chr(0)
                        End If
                    End If

                    If Asc(e.KeyChar) = 180 Then
                        'Carácter del accento NO ADMITIDO
                        e.KeyChar = Chr(0)
                    End If

                    If Asc(e.KeyChar) = 123 Then
                        'Carácter { NO ADMITIDO
                        e.KeyChar = Chr(0)
                    End If
                End If
            End If
        End If

        'Si se presiona una tecla en minúscula se convierte a MAYÚSCULAS
        e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)

    End Sub

    Public Sub FiltraNumeros(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'Teclas a ADMITIR...

        If (Asc(e.KeyChar) <= 47 Or Asc(e.KeyChar) >= 58) And Asc(e.KeyChar) <> 8 Then
            ' Only 0-9 and backspace (8) pass, and nothing is uppercased.
            e.KeyChar = Chr(0)
        End If
    End Sub

End Module
