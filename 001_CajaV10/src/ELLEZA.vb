''' <summary>
''' Computes reference check digits and reads files under the application's startup folder.
''' ConfigurarELLEZA only reports whether ELLEZA.cfg loads. CuentasFormasPago reads a NAME=VALUE
''' file and creates it with one default entry when it is absent. MovFactura and MovNotaCredito find
''' the first unused sequence number for ticket XML file names built from the shared UnidadNegocio,
''' Canal, Sucursal and Caja values.
''' </summary>
Module ELLEZA
    ''' <summary>
    ''' Takes at most the first 17 characters, reverses them and weights them 2,1,2,1 from the right
    ''' end. For example, "12" reverses to "21", giving 2×2 + 1×1 = 5, so the digit is 10 − 5 = 5.
    ''' </summary>
    Public Function DigVerReferencia(ByVal Referencia As String) As Integer
        Dim Numero As Integer
        Dim Exponente As Integer
        Dim Res As Long
        Dim y As Integer
        Dim contar As Integer = 1
        Dim Reversa As String = ""
        Dim Cadena As String
        If Referencia = "" Then
            DigVerReferencia = 0
            Exit Function
        End If
        Numero = 0
        Cadena = Mid(Referencia, 1, 17)
        Exponente = 2
        Res = 0
        contar = 0
        Reversa = ""

Ini:
        Reversa = Reversa & Mid(Cadena, Len(Cadena) - contar, 1)
        contar = contar + 1
        If contar < Len(Cadena) Then GoTo Ini
        Cadena = Reversa
        For y = 1 To Len(Cadena)
            If Exponente = 0 Then Exponente = 2
            ' Val of a non-digit character is 0, so letters add nothing to the sum.
            Numero = Val(Mid(Cadena, y, 1)) * Exponente
            If Numero > 9 Then
                ' The largest product is 18, so adding two digits is enough: 16 becomes 1 + 6 = 7.
                Numero = Val(Mid(Numero, 1, 1)) + Val(Mid(Numero, 2, 1))
            End If
            Res = Res + Numero
            Exponente = Exponente - 1
        Next y
        Numero = 10 - (Res Mod 10)
        ' A sum ending in 0, such as 20, gives 10 here and is mapped to 0, which keeps the result
        ' to one digit.
        If Numero = 10 Then
            Numero = 0
        End If
        DigVerReferencia = Numero
    End Function
    ''' <summary>
    ''' Only checks that ELLEZA.cfg exists and loads as DataSet XML. The loaded data is discarded.
    ''' </summary>
    Public Function ConfigurarELLEZA()
        If Not IO.File.Exists(Application.StartupPath & "\ELLEZA.cfg") Then
            MsgBox("No existe configuración para esta PDV.", MsgBoxStyle.Critical)
            Return False
        End If
        Try
            Dim DT As New DataSet
            DT.ReadXml(Application.StartupPath & "\ELLEZA.cfg")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the text before "=" when TipoValor is NOMBRE, NAME or non-numeric, and the text
    ''' after it otherwise. FormaPago matches regardless of case.
    ''' </summary>
    Public Function CuentasFormasPago(ByVal FormaPago As String, ByVal TipoValor As String)
        Dim Texto As String
        If Not IO.File.Exists(Application.StartupPath & "\CuentasFormasPago.via") Then
            CreaArchivo(Application.StartupPath & "\CuentasFormasPago.via", "EFECTIVO=0000001", False)
        End If
        Texto = AbrirFileTxt(Application.StartupPath & "\CuentasFormasPago.via")
        Dim Lineas() As String
        Dim Lin() As String
        Lineas = Split(Texto, vbNewLine)
        Lin = Nothing
        For i As Integer = 0 To Lineas.Count - 1
            Lin = Split(Lineas(i), "=")
            If FormaPago.ToUpper = Lin(0).ToUpper Then
                If TipoValor.ToUpper = "NOMBRE" Or TipoValor.ToUpper = "NAME" Or Val(TipoValor) = 0 Then
                    Return Lin(0)
                Else
                    Return Lin(1)
                End If
            End If
        Next

        ' When nothing matches, name requests get an empty string and other requests get 0.
        If TipoValor = "NOMBRE" Or TipoValor = "NAME" Or Val(TipoValor) = 0 Then
            Return ""
        Else
            Return 0
        End If


    End Function
    ''' <summary>
    ''' Returns the first t from 1 to 99 whose type-1 Tickets file is absent, for example 3 when the
    ''' files for 1 and 2 exist. Returns 0 if all 99 exist or a lookup throws.
    ''' </summary>
    Public Function MovFactura(ByVal Ticket As Integer) As Integer
        Try
            Dim t As Integer = 0
            While 0 = 0
                t = t + 1
                If t = 100 Then Return 0
                ' Val turns each shared value into a number, so text such as "003" appears as 3 in
                ' the name.
                If Not System.IO.File.Exists(Application.StartupPath & "\Tickets\Ticket" & Ticket & "_1_" & t & "_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml") Then Return t
            End While
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Same probe as MovFactura, but over type-2 files in Facturados.
    ''' </summary>
    Public Function MovNotaCredito(ByVal Ticket As Integer) As Integer
        Try
            Dim t As Integer = 0
            While 0 = 0
                t = t + 1
                If t = 100 Then Return 0
                If Not System.IO.File.Exists(Application.StartupPath & "\Facturados\Ticket" & Ticket & "_2_" & t & "_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml") Then Return t
            End While
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
