Module ContableControlV10
    ''' <summary>
    ''' Porcentaje de impuesto que se aplica al precio del producto
    ''' generalmente es 16 o 15
    ''' </summary>
    Public ImpuestoPorciento As String = "16"

    ''' <summary>
    ''' Aplica el impuesto sobre el precio del producto requiere como parametro 1 string el precio
    ''' </summary>
    Function AplicaImpuesto(ByVal Precio As String)
        ' With "16", a price of 100 gives 116.
        Dim Porciento As Double = CDbl(ImpuestoPorciento) / 100
        Precio = CDbl(Precio) * (1 + Porciento)
        Return Precio
    End Function

    ''' <summary>
    ''' Obtiene el precio sin impuesto requiere el precio incluye impuesto como parametro
    ''' </summary>
    Function PrecioSinImpuesto(ByVal Precio As String)
        Dim Porciento As Double = CDbl(ImpuestoPorciento) / 100
        ' This is the inverse of AplicaImpuesto: 116 / 1.16 = 100.
        Return CDbl(Precio) / (1 + Porciento)
    End Function

    ''' <summary>
    ''' Obtiene la diferencia del precio del impuesto 16 * precio
    ''' </summary>
    Function ImpuestoPrecio(ByVal Precio As String)
        Dim Porciento As Double = CDbl(ImpuestoPorciento) / 100
        ' This is the tax part of a tax-included price: 116 gives 100 * 0.16 = 16.
        Return CDbl(PrecioSinImpuesto(Precio)) * Porciento
    End Function

    ''' <summary>
    ''' Aplica descuento  al precio del producto se necesitan 2 parametros el precio y el descuento a aplicar
    ''' </summary>
    Function AplicaDescuento(ByVal Precio As String, ByVal DescuentoPorciento As String)
        ' A price of 200 with a discount of "15" gives 200 - 30 = 170.
        Dim PrecioConDescuento As String = CDbl(Precio) - (CDbl(Precio) * (CDbl(DescuentoPorciento) / 100))
        Return PrecioConDescuento
    End Function

    ''' <summary>
    ''' Aplica redondeo sobre el precio recibido y siempre devuelve un precio VB.
    ''' </summary>
    ''' <param name="Precio">Precio sin redondear</param>
    ''' <param name="NumDecimales">cantidad de decimales a los que se quiere redondear</param>
    ''' <returns>precio redondeado ej ("10.00")</returns>
    Function RedondearPrecio(ByVal Precio As String, Optional ByVal NumDecimales As Integer = 2)

        ' By default Math.Round rounds halves to even, so 2.125 gives 2.12.
        Precio = Math.Round(CDbl(Precio), NumDecimales)
        Dim arPrecio() As String = Nothing
        arPrecio = Split(Precio, ".")
        ' With the default two decimals, 10 becomes "10.00" and 10.5 becomes "10.50".
        If arPrecio.Count = 1 Then
            Precio = arPrecio(0) & If(NumDecimales > 0, "." & New String("0"c, NumDecimales), "")
        Else
            If Len(arPrecio(1)) < NumDecimales Then
                arPrecio(1) = arPrecio(1).PadRight(NumDecimales, "0"c)
            End If
            Precio = arPrecio(0) & "." & arPrecio(1)
        End If

        Return Precio
    End Function

    ''' <summary>
    ''' Redondea a una cantidad de decimales pero no los pasa a "0" como en la funcion RedondearPrecio
    ''' </summary>
    Function RedondearDecimales(ByVal Precio As String, ByVal NumDecimales As Integer)

        Precio = Math.Round(CDbl(Precio), NumDecimales)
        Dim Existe As Boolean = False
        ' This finds out whether any decimals survived rounding. With three decimals, 7 becomes
        ' "7.000", while 7.5 stays "7.5".
        For I = 1 To Len(Precio)
            If Mid(Precio, I, 1) = "." Then
                Existe = True
            End If
        Next
        If Existe = True Then
            Return Precio
        Else
            Precio &= "."
            For I = 1 To NumDecimales
                Precio &= "0"
            Next
            Return Precio
        End If

    End Function

End Module
