''' <summary>
''' Strips Spanish articles and prepositions from a full name by splitting the trimmed name on
''' single spaces and dropping each word equal to one of the uppercase entries in Lista, so "PEREZ
''' DE LA ROSA" gives "PEREZ ROSA".
''' </summary>
Module Control_DatosPersonales
    Function ApeNomSinArt(ByVal ApeNom As String)
        Dim Lista() As String
        Dim ReturnVar
        Dim X As Integer
        Dim Nuevo As String
        Nuevo = Trim(ApeNom)
        ReturnVar = ""
        Lista = Split("DE-LA-LOS-LAS-LO-DEL", "-")
        ' A name without spaces is returned unchanged, even when it is itself an article such as
        ' "DE".
        If InStr(Nuevo, " ") = 0 Then
            ReturnVar = Nuevo
        Else
            Dim Nombres() As String
            Nombres = Split(Nuevo, " ")
            For X = 0 To Nombres.Length - 1
                If Control_Cadenas.Cadena_Vs_Lista(Nombres(X), Lista) = False Then
                    ReturnVar = ReturnVar & " " & Nombres(X)
                End If
            Next
        End If
        ReturnVar = Trim(ReturnVar)
        ApeNomSinArt = ReturnVar
    End Function

End Module
