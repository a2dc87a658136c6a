Imports CajaV10

''' <summary>Caja del día: fecha del negocio, fondo, retiro, corte, cancelación, reimpresión, reporte y cierre.</summary>
Public Class CajaDelDiaTests
    ''' <summary>Una venta como la registra el cobro: renglón en PREORDEN_TEMP, RegistrarVenta, y el ticket en Tickets\.</summary>
    Private Function Vender(ByVal FormaPago As String, ByVal Codigo As String, ByVal Precio As String) As Integer
        DataBaseControl.CrearTabla_PREORDEN_TEMP()
        DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "DELETE FROM PREORDEN_TEMP")
        DataBaseControl.InsertaTabla_PREORDEN_TEMP(If(Codigo = "7501", 10, 11), "10" & Codigo.Substring(3), Codigo, "A1", "1", "ARTICULO", "PIEZA", Precio, Precio, Precio)
        DataBaseControl.DtPreordenTemp = DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
        Dim Ticket = CajaControlV10.RegistrarVenta(FormaPago, "PESOS MEXICANOS", "PESOS MEXICANOS", "1", Precio)
        Directory.CreateDirectory(Ruta & "/Tickets")
        File.WriteAllText(Ruta & "/Tickets/Ticket" & Ticket & ".tck", "TIENDA DEMO" & vbNewLine & "Caja: 1     Ticket: " & Ticket & vbNewLine & "Detalle:" & vbNewLine & "ARTICULO  $ " & Precio)
        Dim Ds As New DataSet
        Ds.Tables.Add("DETALLE")
        For Each C In {"MOVIMIENTO_INVENTARIO_ID", "ES_DESCUENTO", "DESCUENTO", "DESCRIPCION", "MONTO", "CANTIDAD", "ESTATUS_INV", "ERROR_INV", "ESTATUS_INTER", "ERROR_INTER"}
            Ds.Tables("DETALLE").Columns.Add(C)
        Next
        Ds.Tables("DETALLE").Rows.Add("1", "False", "0", "ARTICULO", Precio, "1")
        Ds.WriteXml(Ruta & "/Tickets/Ticket" & Ticket & "_1_" & ELLEZA.MovFactura(Ticket) & "_0_0_1_1.xml")
        Return Ticket
    End Function

    Private Function Filas(ByVal Sql As String) As DataTable
        Return DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, Sql)
    End Function

    <Fact>
    Public Sub CorteConCuadrePerfectoMarcaTicketsYDejaLaCajaEnCero()
        Instalar()
        Dim Principal = Arrancar()
        Vender("EFECTIVO", "7501", "10.00")
        Vender("TARJETA", "7502", "25.00")
        CajaControlV10.AbrirCajon = True
        CajaControlV10.ActuConfig()
        Principal.CorteToolStripMenuItem.PerformClick()
        Dim Corte = Application.OpenForms.OfType(Of CorteCaja).Single()
        Assert.Equal(Chr(27) & "p", File.ReadAllText(Ruta & "/Impresora.prn").Substring(0, 2))
        Corte.TEXTBOX_10pesos.Text = "1"
        Corte.TEXTBOX_TotalEnDocumentos.Text = "25"
        Responder(MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Yes)
        Corte.KeyDownPress(New KeyEventArgs(Keys.Enter))
        Esperar(Function() SinResponder() = 0 AndAlso Not Application.OpenForms.OfType(Of CorteCaja).Any())
        Assert.Empty(Errores)
        Assert.Equal(1, Filas("SELECT * FROM REGISTRO_CORTES").Rows.Count)
        Assert.Equal(2, Filas("SELECT * FROM CORTE_TICKET").Rows.Count)
        Assert.Equal(2, Filas("SELECT * FROM REGISTRO_TICKETS WHERE ENABLE=2").Rows.Count)
        Assert.Equal(2, Filas("SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=2").Rows.Count)
        Assert.Single(Directory.GetFiles(Ruta & "/Cortes", "Corte_*.crt"))
        Dim Reporte = File.ReadAllText(Directory.GetFiles(Ruta & "/Cortes", "Corte_*.crt")(0))
        Assert.Contains("Total de Venta= $ 35.00", Reporte)
        Assert.Contains("Diferencia de Documentos= $ 0.00", Reporte)
        Assert.Equal(0.0, CajaControlV10.TotalCajaCorte(1))
    End Sub
End Class
