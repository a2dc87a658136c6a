Imports CajaV10

Public Class PreVentasTests
    ''' <summary>Arranca, abre la caja y lee los códigos como el lector.</summary>
    Private Shared Function AbrirCajaConLineas(ByVal ParamArray Codigos() As String) As Global.CajaV10.CajaV10
        Instalar()
        If Directory.Exists(Ruta & "/Preventas") Then Directory.Delete(Ruta & "/Preventas", True)
        Dim T = AbrirCaja()
        For Each C In Codigos
            Teclear(T, C)
        Next
        Return T
    End Function

    <Fact>
    Public Sub F7GuardaLaPreventa()
        Dim T = AbrirCajaConLineas("7501", "7502", "7501")
        Assert.Equal("45.00", T.LABEL_TotalPagar.Text)
        Directory.CreateDirectory(Ruta & "/Preventas")
        File.WriteAllText(Ruta & "/Preventas/ImprimirPreventa.txt", "1")
        Responder(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Ok)
        Tecla(T, Keys.F7)
        Assert.Equal(0, SinResponder())
        Assert.Contains("CREMA", File.ReadAllText(Ruta & "/Preventas/Preventa1.prv"))
        Dim Fila = Pdv("SELECT * FROM PREVENTA_CONTROL").Rows(0)
        Assert.Equal("VENTA PUBLICO EN GENERAL", Trim(Fila("NOMBRE")))
        Assert.Equal("45.00", Trim(Fila("TOTAL")))
        Dim Ds As New DataSet
        Ds.ReadXml(Ruta & "/Data/PreVentas/PreVenta" & Fila("PREVENTA_ID") & ".xml")
        Assert.Equal(3, Ds.Tables("PreVenta" & Fila("PREVENTA_ID")).Rows.Count)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub F7ConPromocionDelMesGuardaElTotalConDescuento()
        ' Un solo porcentaje en el encabezado para los artículos de los renglones siguientes.
        Dim Promocion = Ruta & "/Promociones/Promocion_" & Today.Year & Today.Month & ".rgl"
        Directory.CreateDirectory(Ruta & "/Promociones")
        File.WriteAllText(Promocion, "DESCUENTO=10" & vbCrLf & "100")
        Try
            Dim T = AbrirCajaConLineas("7502", "7501")
            Assert.Equal("34.00", T.LABEL_TotalPagar.Text)
            Directory.CreateDirectory(Ruta & "/Preventas")
            File.WriteAllText(Ruta & "/Preventas/ImprimirPreventa.txt", "1")
            Responder(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Ok)
            Tecla(T, Keys.F7)
            Dim Vale = File.ReadAllText(Ruta & "/Preventas/Preventa1.prv")
            Assert.Contains("Total=$34.00", Vale)
            Assert.Contains("Descuento Total=$1.00", Vale)
            ' Abierta de nuevo, el último renglón (en promoción) conserva su precio.
            Responder(En(Of BuscarPreVentas)(Sub(B)
                                                 B.TEXTBOX_ClavePreventa.Text = "GENERAL"
                                                 Tecla(B.TEXTBOX_ClavePreventa, Keys.Enter)
                                             End Sub))
            Tecla(T, Keys.F6)
            Assert.Equal("34.00", T.LABEL_TotalPagar.Text)
            Assert.Empty(Errores)
        Finally
            File.Delete(Promocion)
        End Try
    End Sub

    <Fact>
    Public Sub F6RecuperaLaPreventa()
        Dim T = AbrirCajaConLineas("7501", "7502")
        Responder(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.No)
        Tecla(T, Keys.F7)
        Tecla(T, Keys.F5)
        Teclear(T, "7501")
        ' Esc en la búsqueda deja la caja como estaba.
        Responder(En(Of BuscarPreVentas)(Sub(B) Tecla(B.TEXTBOX_ClavePreventa, Keys.Escape)))
        Tecla(T, Keys.F6)
        Assert.Equal(1, T.DATAGRID_Preorden.RowCount)
        Assert.Equal("10.00", T.LABEL_TotalPagar.Text)
        Assert.Equal("1", T.LABEL_TotalCapturados.Text)
        Responder(En(Of BuscarPreVentas)(Sub(B)
                                             B.TEXTBOX_ClavePreventa.Text = "GENERAL"
                                             Tecla(B.TEXTBOX_ClavePreventa, Keys.Enter)
                                         End Sub))
        Tecla(T, Keys.F6)
        Assert.Equal(2, T.DATAGRID_Preorden.RowCount)
        Assert.Equal("35.00", T.LABEL_TotalPagar.Text)
        ' La cantidad de la última línea (CREMA) pasa a 3.
        Responder("3", MsgBoxResult.Ok)
        Tecla(T, Keys.Down)
        Assert.Equal("85.00", T.LABEL_TotalPagar.Text)
        ' Cobrada, la preventa sale de la lista y su archivo se borra.
        Responder(En(Of CobrarVenta)(Sub(F) Tecla(F, Keys.F5)), Pagar("100"), MsgBoxResult.Ok)
        Tecla(T, Keys.F4)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal(0, Pdv("SELECT * FROM PREVENTA_CONTROL").Rows.Count)
        Assert.False(File.Exists(Ruta & "/Data/PreVentas/PreVenta1.xml"))
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub F5GuardaLasLineasYEmpiezaOtraVenta()
        Dim T = AbrirCajaConLineas("7501")
        Responder(MsgBoxResult.Yes, MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Tecla(T, Keys.F5)
        Assert.Equal(0, SinResponder())
        Assert.Equal("10.00", Trim(Pdv("SELECT * FROM PREVENTA_CONTROL").Rows(0)("TOTAL")))
        Assert.True(File.Exists(Ruta & "/Data/PreVentas/PreVenta1.xml"))
        Assert.Equal(0, T.DATAGRID_Preorden.RowCount)
        Assert.Equal("0.00", T.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub
End Class
