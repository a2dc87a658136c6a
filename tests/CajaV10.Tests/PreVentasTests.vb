Imports CajaV10

Public Class PreVentasTests
    Private Shared Function Till() As Global.CajaV10.CajaV10
        Return Global.CajaV10.My.MyProject.Forms.CajaV10
    End Function

    ''' <summary>Arranca, abre la caja desde el menú Venta y lee los códigos como el lector.</summary>
    Private Shared Function AbrirCajaConLineas(ByVal ParamArray Codigos() As String) As Global.CajaV10.CajaV10
        Instalar()
        Dim Principal = Arrancar()
        Principal.VentaToolStripMenuItem.PerformClick()
        Esperar(Function() Till().Visible AndAlso Not Till().LABEL_MENSAJE.Visible)
        For Each C In Codigos
            For Each L In C & vbCr
                Till().GrabaDato(L)
            Next
        Next
        Return Till()
    End Function

    Private Shared Sub Tecla(ByVal K As Keys)
        Till().KeyDownPress(New KeyEventArgs(K))
    End Sub

    <Fact>
    Public Sub F7GuardaLaPreventa()
        Dim T = AbrirCajaConLineas("7501", "7502", "7501")
        Assert.Equal("45.00", T.LABEL_TotalPagar.Text)
        If Directory.Exists(Ruta & "/Preventas") Then Directory.Delete(Ruta & "/Preventas", True)
        Directory.CreateDirectory(Ruta & "/Preventas")
        File.WriteAllText(Ruta & "/Preventas/ImprimirPreventa.txt", "1")
        Responder(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Ok)
        Tecla(Keys.F7)
        Assert.Equal(0, SinResponder())
        Assert.Contains("CREMA", File.ReadAllText(Ruta & "/Preventas/Preventa1.prv"))
        Dim Fila = DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM PREVENTA_CONTROL").Rows(0)
        Assert.Equal("VENTA PUBLICO EN GENERAL", Trim(Fila("NOMBRE")))
        Assert.Equal("45.00", Trim(Fila("TOTAL")))
        Dim Ds As New DataSet
        Ds.ReadXml(Ruta & "/Data/PreVentas/PreVenta" & Fila("PREVENTA_ID") & ".xml")
        Assert.Equal(3, Ds.Tables("PreVenta" & Fila("PREVENTA_ID")).Rows.Count)
        Assert.Empty(Errores)
    End Sub
End Class
