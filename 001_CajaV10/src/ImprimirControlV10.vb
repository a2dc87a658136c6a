' Prints plain text on a named printer and pads or truncates text to fixed-width fields. Imprimir
' calls PreparandoImpresion to split the text into 67-line pages in the module-level Hojas array,
' then resets IndexHoja before Print. Print raises ImprimirTexto once per page, and IndexHoja
' advances until the last page. Since Hojas and IndexHoja are shared module state, a print job
' must finish before the next one starts.
Imports System.Drawing.Printing

Module ImprimirControlV10

    ''' <summary>
    ''' Index in Hojas of the next page to draw.
    ''' </summary>
    Private IndexHoja As Integer = 0
    Private Lineas() As String = Nothing
    Private Hojas() As String = Nothing

    Public Enum AlineacionText
        Izquierda = 1
        Derecha = 2
        Centrado = 3
    End Enum

    Public Function Imprimir(ByVal Texto As String, ByVal Impresora As String) As Boolean
        Try
            Dim Documento As New PrintDocument()

            PreparandoImpresion(Texto)
            IndexHoja = 0

            AddHandler Documento.PrintPage, AddressOf ImprimirTexto
            Documento.PrinterSettings.PrinterName = Impresora
            Documento.Print()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ImprimirTexto(sender As Object, ePrint As PrintPageEventArgs)
        ePrint.Graphics.DrawString(Hojas(IndexHoja), New Font("Lucida Console", 8, FontStyle.Regular), Brushes.Black, 0, 0)
        ' Drawing the last page stops the job; otherwise the index moves on for the next PrintPage
        ' event.
        If IndexHoja = Hojas.Count - 1 Then
            ePrint.HasMorePages = False
        Else
            IndexHoja += 1
            ePrint.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Ceiling of NumLineas / LineasPorHojas, with a minimum of 1. For 140 lines at 67 per page,
    ''' the remaining counts are 73, 6 and then -61, giving 3 pages.
    ''' </summary>
    Private Function CalcNumHojas(ByVal NumLineas As Integer, ByVal LineasPorHojas As Integer)
        Dim LineasRestantes As Integer = 0 : Dim NumHojas As Integer = 0
        Do
            LineasRestantes = NumLineas - LineasPorHojas
            NumHojas += 1
            If LineasRestantes > 0 Then
                NumLineas = LineasRestantes
            Else
                Exit Do
            End If
        Loop While True

        Return NumHojas
    End Function

    Private Sub PreparandoImpresion(ByVal Texto As String)
        Dim NumHojas As Integer = 0

        ' Split always returns at least one element, so empty text still produces one page.
        Lineas = Split(Texto, vbCrLf)
        NumHojas = CalcNumHojas(Lineas.Count, 67)
        ReDim Hojas(NumHojas - 1)
        Dim contador As Integer = 0

        For c As Integer = 1 To NumHojas
            For lt As Integer = contador To Lineas.Count - 1
                Hojas(c - 1) += Lineas(lt) + vbCrLf
                ' Page c ends at line index 67*c-1, and contador carries the next start index to
                ' the following page. The last page runs to the final line.
                If lt = 67 * c - 1 Then
                    contador = lt + 1
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Text longer than TamaCampo is truncated. Otherwise it is padded with spaces, so ("ab",5)
    ''' gives "ab   " when left-aligned and "   ab" when right-aligned.
    ''' </summary>
    Public Function AjustaBloque(ByVal Texto As String, ByVal TamaCampo As Integer, Optional ByVal Alineacion As AlineacionText = AlineacionText.Izquierda)
        If Len(Texto) > TamaCampo Then
            Return Mid(Texto, 1, TamaCampo)
        Else
            Select Case Alineacion
                Case AlineacionText.Izquierda
                    For t As Integer = Len(Texto) + 1 To TamaCampo
                        Texto += " "
                    Next
                Case AlineacionText.Derecha
                    For t As Integer = Len(Texto) + 1 To TamaCampo
                        Texto = " " + Texto
                    Next
                Case AlineacionText.Centrado
                    ' Integer assignment rounds half to even, so 5 becomes 2 and 7 becomes 4.
                    ' Centred text is only left-padded to this halved width, so ("ab",8) gives "
                    ' ab".
                    TamaCampo = TamaCampo / 2
                    For t As Integer = Len(Texto) + 1 To TamaCampo
                        Texto = " " + Texto
                    Next
            End Select
            Return Texto
        End If
    End Function
End Module
