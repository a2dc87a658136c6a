''' <summary>
''' Builds fixed-width date text and computes whole years of age. GeneraFecha6Dig joins the
''' two-digit year, month and day helpers into YYMMDD text, so year 1987, month 3 and day 5 give
''' "870305".
''' </summary>
Module Control_Fechas
    Function GeneraFecha6Dig(ByVal Fecha As Date)
        Dim ReturnVar
        ReturnVar = Year2Dig(Fecha) & Mes2Dig(Fecha) & Dia2Dig(Fecha)
        GeneraFecha6Dig = ReturnVar
    End Function
    Function Edad(ByVal Nacimiento As Date, ByVal Actual As Date)
        Dim ReturnVar
        ReturnVar = Actual.Date.Year - Nacimiento.Date.Year
        ' One year is taken off while the birthday has not yet come in Actual's year; for a birth
        ' on month 6 day 10 checked on month 6 day 9, the plain year difference is one too high.
        If Actual.Month < Nacimiento.Month OrElse (Actual.Month = Nacimiento.Month AndAlso Actual.Day < Nacimiento.Day) Then
            ReturnVar = ReturnVar - 1
        End If
        Edad = ReturnVar
    End Function
    Function Dia2Dig(ByVal Fecha As Date)
        Dim ReturnVar
        ReturnVar = "0"
        ' Len minus one is 0 for a one-digit day, which gets a leading zero, and 1 for a two-digit
        ' day, which is kept as is.
        Select Case Len(Fecha.Day.ToString) - 1
            Case 0
                ReturnVar = "0" & Fecha.Day.ToString
            Case 1
                ReturnVar = Fecha.Day.ToString
        End Select
        Dia2Dig = ReturnVar
    End Function
    Function Mes2Dig(ByVal Fecha As Date)
        Dim ReturnVar
        ReturnVar = "0"
        Select Case Len(Fecha.Month.ToString) - 1
            Case 0
                ReturnVar = "0" & Fecha.Month.ToString
            Case 1
                ReturnVar = Fecha.Month.ToString
        End Select
        Mes2Dig = ReturnVar
    End Function

    Function Year2Dig(ByVal Fecha As Date) As String
        Dim ReturnVar As String
        ReturnVar = "0"
        ' Date.Year runs from 1 to 9999, so the length minus one is 0 to 3; three- and four-digit
        ' years keep their last two digits, e.g. "1987" is read by Mid from position 3 as "87".
        Select Case Len(Fecha.Year.ToString) - 1
            Case 0
                ReturnVar = "0" & Fecha.Year.ToString
            Case 1
                ReturnVar = Fecha.Year.ToString
            Case 2
                ReturnVar = Mid(Fecha.Year.ToString, Len(Fecha.Year.ToString) - 1, 2)
            Case 3
                ReturnVar = Mid(Fecha.Year.ToString, Len(Fecha.Year.ToString) - 1, 2)
        End Select
        Year2Dig = ReturnVar
    End Function

End Module
