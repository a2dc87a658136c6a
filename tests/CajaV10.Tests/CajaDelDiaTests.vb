Imports CajaV10
Imports System.Collections.Generic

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
        Ds.Tables("DETALLE").Rows.Add("1", "False", "0", "ARTICULO", Precio, "1", "FALSE", "FALSE", "FALSE", "FALSE")
        Ds.WriteXml(Ruta & "/Tickets/Ticket" & Ticket & "_1_" & ELLEZA.MovFactura(Ticket) & "_0_0_1_1.xml")
        Return Ticket
    End Function

    ''' <summary>Instalada y arrancada, con una venta de 10 en efectivo y una de 25 con tarjeta.</summary>
    Private Function DiaConDosVentas() As Fondo
        Instalar()
        Dim Principal = Arrancar()
        Vender("EFECTIVO", "7501", "10.00")
        Vender("TARJETA", "7502", "25.00")
        Return Principal
    End Function

    <Fact>
    Public Sub CorteConCuadrePerfectoMarcaTicketsYDejaLaCajaEnCero()
        Instalar()
        Dim Principal = Arrancar()
        Vender("EFECTIVO", "7501", "81.78")
        Vender("TARJETA", "7502", "67.28")
        DataBaseControl.EditaTabla_REGISTRO_CAJAS(1, "569.32", 1)
        CajaControlV10.AbrirCajon = True
        CajaControlV10.ActuConfig()
        Principal.CorteToolStripMenuItem.PerformClick()
        Dim Corte = Application.OpenForms.OfType(Of CorteCaja).Single()
        Assert.Equal(Chr(27) & "p", File.ReadAllText(Ruta & "/Impresora.prn").Substring(0, 2))
        ' 651.10 en efectivo (fondo y venta en efectivo) y 67.28 en documentos: lo exacto al centavo.
        For Each Moneda In {Corte.TEXTBOX_500pesos, Corte.TEXTBOX_100pesos, Corte.TEXTBOX_50pesos, Corte.TEXTBOX_1pesos, Corte.TEXTBOX_10centavos}
            Moneda.Text = "1"
        Next
        Corte.TEXTBOX_TotalEnDocumentos.Text = "67.28"
        Dim Cuadre As String = Nothing
        Responder(Leer(Sub(T) Cuadre = T), MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Yes)
        Corte.KeyDownPress(New KeyEventArgs(Keys.Enter))
        Esperar(Function() SinResponder() = 0 AndAlso Not Application.OpenForms.OfType(Of CorteCaja).Any())
        Assert.Empty(Errores)
        Assert.StartsWith("Cuadre Perfecto", Cuadre)
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_CORTES").Rows.Count)
        Assert.Equal(2, Pdv("SELECT * FROM CORTE_TICKET").Rows.Count)
        Assert.Equal(2, Pdv("SELECT * FROM REGISTRO_TICKETS WHERE ENABLE=2").Rows.Count)
        Assert.Equal(2, Pdv("SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=2").Rows.Count)
        Assert.Single(Directory.GetFiles(Ruta & "/Cortes", "Corte_*.crt"))
        Dim Reporte = File.ReadAllText(Directory.GetFiles(Ruta & "/Cortes", "Corte_*.crt")(0))
        Assert.Contains("Total de Venta= $ 149.06", Reporte)
        Assert.Contains("Diferencia de Documentos= $ 0.00", Reporte)
        Assert.Equal(0.0, CajaControlV10.TotalCajaCorte(1))
    End Sub

    <Fact>
    Public Sub CancelacionAnulaElTicketYMandaLaNotaDeCreditoALaRed()
        Instalar()
        Dim Principal = Arrancar()
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "/SlaveRemoteService.exe", Ruta & "/SlaveRemoteService.exe", True)
        Directory.CreateDirectory(Ruta & "/Red")
        CajaControlV10.TicketsRed = Ruta & "\Red"
        Dim Ticket = Vender("EFECTIVO", "7501", "10.00")
        Principal.CancelacionTicketToolStripMenuItem.PerformClick()
        Dim Cancela = Application.OpenForms.OfType(Of Cancelaciones).Single()
        Cancela.TEXTBOX_NumTicket.Text = Ticket
        Enter(Cancela.TEXTBOX_NumTicket)
        Assert.Contains("Detalle:", Cancela.TEXTBOX_Ticket.Text)
        Responder(MsgBoxResult.Yes, MsgBoxResult.Ok)
        Enter(Cancela.TEXTBOX_NumTicket)
        ' La copia a la red la hace otro proceso: se espera a que el archivo tenga su contenido.
        Dim Nota = Ruta & "/Red/Ticket" & Ticket & "_2_1_0_0_1_1.xml"
        Esperar(Function() File.Exists(Nota) AndAlso FileLen(Nota) > 0)
        Assert.Empty(Errores)
        Assert.Equal(0, SinResponder())
        For Each Tabla In {"REGISTRO_PAGOS", "REGISTRO_VENTA", "REGISTRO_TICKETS"}
            Assert.Equal(1, Pdv("SELECT * FROM " & Tabla & " WHERE ENABLE=0").Rows.Count)
        Next
        Assert.Contains("-10", File.ReadAllText(Nota))
    End Sub

    <Fact>
    Public Sub ReimpresionMuestraElTicketEImprimeLaCopia()
        Instalar()
        Dim Principal = Arrancar()
        Dim Ticket = Vender("EFECTIVO", "7501", "10.00")
        CajaControlV10.CopiasTicket = 1
        Principal.ReimpresiónToolStripMenuItem.PerformClick()
        Dim Reimprime = Application.OpenForms.OfType(Of Reimpresiones).Single()
        Reimprime.TEXTBOX_NumTicket.Text = Ticket
        Enter(Reimprime.TEXTBOX_NumTicket)
        Assert.Contains("Ticket: " & Ticket, Reimprime.TEXTBOX_Ticket.Text)
        Dim Impreso As String = Nothing
        AddHandler Reimprime.TEXTBOX_Ticket.TextChanged, Sub() If Impreso Is Nothing Then Impreso = Reimprime.TEXTBOX_Ticket.Text
        File.Delete(Ruta & "/Impresora.prn")
        Enter(Reimprime.TEXTBOX_NumTicket)
        Assert.Empty(Errores)
        Assert.True(Reimprime.IsDisposed AndAlso File.Exists(Ruta & "/Impresora.prn"))
        Assert.Contains("COPIA DEL ORIGINAL", Impreso.Substring(0, Impreso.IndexOf("Detalle:")))
    End Sub

    <Fact>
    Public Sub CierreSinCortePideElCorte()
        Dim Principal = DiaConDosVentas()
        Responder(MsgBoxResult.Ok, En(Of CierreDiario)(Sub(C) C.BOTON_Cancelar.PerformClick()))
        Principal.DiarioToolStripMenuItem.PerformClick()
        Assert.Equal(0, SinResponder())
        Assert.Equal(0, Pdv("SELECT * FROM REGISTRO_CIERRES").Rows.Count)
    End Sub

    <Fact>
    Public Sub TrasUnCierreElArranquePoneElDiaSiguienteYNoAbreUnDiaAnterior()
        Instalar()
        Arrancar()
        ' El día queda cerrado como lo deja el cierre diario, que termina el programa.
        Dim Hoy = CDate(CajaControlV10.FechaSistema)
        Dim Propuesta, Regreso As Date
        DataBaseControl.InsertaTabla_REGISTRO_CIERRES(1, "0", "0", "0", "0", 1, Hoy, 1)
        DataBaseControl.DtApertura = Pdv("SELECT * FROM REGISTRO_APERTURAS")
        DataBaseControl.EditaTabla_REGISTRO_APERTURAS(Hoy, 2)
        Responder(En(Of FechaSistemaPDV)(Sub(F)
                                             Propuesta = F.DATE_FechaSistema.Value
                                             F.DATE_FechaSistema.Value = Hoy
                                             F.BOTON_Aceptar.PerformClick()
                                             Regreso = F.DATE_FechaSistema.Value
                                             F.BOTON_Aceptar.PerformClick()
                                         End Sub), MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Ok, Login("Admin", "Admin2014"))
        Arrancar(False)
        Assert.Equal({Hoy.AddDays(1), Hoy.AddDays(1)}, {Propuesta.Date, Regreso.Date})
        Assert.Equal(Hoy.AddDays(1), CDate(CajaControlV10.FechaSistema))
        Assert.Equal(Of Object)(Hoy.AddDays(1), Pdv("SELECT * FROM REGISTRO_APERTURAS WHERE ENABLE=1").Rows.Cast(Of DataRow).Single()("FECHA_APERTURA"))
        ' El día abierto se toma sin preguntar.
        Responder(Login("Admin", "Admin2014"))
        Arrancar(False)
        Assert.Equal(Hoy.AddDays(1), CDate(CajaControlV10.FechaSistema))
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub FondoDeCajaSumaLoContadoYLoGuardaEnLaCaja()
        Dim Principal = DiaConDosVentas()
        Principal.FondoDeCajaToolStripMenuItem.PerformClick()
        Dim Fondo = Application.OpenForms.OfType(Of FondoCaja).Single()
        Fondo.TEXTBOX_100pesos.Text = "4"
        Fondo.TEXTBOX_50centavos.Text = "2"
        Fondo.TEXTBOX_OtrosDocumentos.Text = "99"
        Assert.Equal("500", Fondo.LABEL_TotalenCaja.Text)
        Responder(MsgBoxResult.Ok, MsgBoxResult.Yes)
        Fondo.KeyDownPress(New KeyEventArgs(Keys.Enter))
        Assert.Equal(0, SinResponder())
        Assert.True(Fondo.IsDisposed)
        Assert.Equal(500.0, CajaControlV10.TotalCajaCorte(1))
        Dim Recibo = File.ReadAllText(Directory.GetFiles(Ruta & "/FondosCaja", "FondosCaja1_*.crt").Single())
        Assert.Contains("Total de Efectivo Recibido= $ 401", Recibo)
        Assert.Contains("Cantidad Total en caja= $ 535", Recibo)
        Assert.EndsWith(Chr(27) & "m", File.ReadAllText(Ruta & "/Impresora.prn"))
    End Sub

    <Fact>
    Public Sub RetiroDeCajaAbreElCajonPideMotivoYAutorizaYBajaElFondo()
        Instalar()
        Dim Principal = Arrancar()
        Vender("EFECTIVO", "7501", "10.00")
        Principal.FondoDeCajaToolStripMenuItem.PerformClick()
        Application.OpenForms.OfType(Of FondoCaja).Single().TEXTBOX_500pesos.Text = "1"
        Responder(MsgBoxResult.Ok, MsgBoxResult.Yes)
        Application.OpenForms.OfType(Of FondoCaja).Single().KeyDownPress(New KeyEventArgs(Keys.Enter))
        CajaControlV10.AbrirCajon = True
        CajaControlV10.ActuConfig()
        File.Delete(Ruta & "/Impresora.prn")
        Dim Cajon = False
        Responder(En(Of RetiroFondo)(Sub(R)
                                         Cajon = File.Exists(Ruta & "/Impresora.prn")
                                         R.TEXTBOX_100pesos.Text = "2"
                                         Tecla(R.TEXTBOX_100pesos, Keys.Enter)
                                     End Sub), "PAGO A PROVEEDOR", "GERENTE", MsgBoxResult.Ok, MsgBoxResult.Yes)
        Principal.RetiroDeCajaToolStripMenuItem.PerformClick()
        Assert.Equal(0, SinResponder())
        Assert.True(Cajon)
        Assert.Equal(300.0, CajaControlV10.TotalCajaCorte(1))
        Dim Recibo = File.ReadAllText(Directory.GetFiles(Ruta & "/RetirosCaja", "RetirosCaja1_*.crt").Single())
        Assert.Contains("PAGO A PROVEEDOR", Recibo)
        Assert.Contains("GERENTE", Recibo)
        Assert.Contains("Fondo Entregado en este documento= $ 200", Recibo)
        Assert.EndsWith(Chr(27) & "m", File.ReadAllText(Ruta & "/Impresora.prn"))
    End Sub

    <Fact>
    Public Sub ReporteFormasDePagoDaLosTotalesDelDiaYElUsuario()
        Dim Principal = DiaConDosVentas()
        Dim Totales As String = Nothing, Listado As String = Nothing
        Responder(En(Of ReporteFormasPago)(Sub(R)
                                               Totales = R.LABEL_TotalEfectivo.Text & "+" & R.LABEL_TotalTarjeta.Text & "=" & R.LABEL_TotalVenta.Text
                                               R.BOTON_Imprimir.PerformClick()
                                               R.BOTON_Cancelar.PerformClick()
                                           End Sub),
                  Leer(Sub(T) Listado = T))
        Principal.ReporteFormasDePagoToolStripMenuItem.PerformClick()
        Assert.Equal(0, SinResponder())
        Assert.Equal("10+25=35", Totales)
        Assert.Contains("Usuario: Admin" & vbCrLf, Listado)
        Assert.Contains("1 = EFECTIVO = 10", Listado)
        Assert.Contains("2 = TARJETA = 25", Listado)
    End Sub

    <Fact>
    Public Sub CierreTrasElCorteDaLosTotalesYUnSegundoCierrePidePermiso()
        Dim Principal = DiaConDosVentas()
        Principal.CorteToolStripMenuItem.PerformClick()
        Dim Corte = Application.OpenForms.OfType(Of CorteCaja).Single()
        Corte.TEXTBOX_10pesos.Text = "1"
        Corte.TEXTBOX_TotalEnDocumentos.Text = "25"
        Responder(MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Yes)
        Corte.KeyDownPress(New KeyEventArgs(Keys.Enter))
        Esperar(Function() SinResponder() = 0 AndAlso Not Application.OpenForms.OfType(Of CorteCaja).Any())
        Dim Vistos As New List(Of String)
        Dim Ver = En(Of CierreDiario)(Sub(C)
                                          Vistos.Add(C.LABEL_TotalEfectivo.Text & "+" & C.LABEL_TotalTarjeta.Text & "=" & C.LABEL_TotalVenta.Text & " " & C.BOTON_Aceptar.Enabled)
                                          C.BOTON_Cancelar.PerformClick()
                                      End Sub)
        Responder(Ver)
        Principal.DiarioToolStripMenuItem.PerformClick()
        ' Un cierre ya registrado para el día (uno que no terminó) pide la palabra de permiso.
        DataBaseControl.InsertaTabla_REGISTRO_CIERRES(1, "35", "10", "25", "0", 1, CDate(CajaControlV10.FechaSistema), 1)
        Responder("OTRA", MsgBoxResult.Ok, Ver, "PERMISO_PLACEHOLDER", Ver)
        Principal.DiarioToolStripMenuItem.PerformClick()
        Principal.DiarioToolStripMenuItem.PerformClick()
        Assert.Equal(0, SinResponder())
        Assert.Equal({"10+25=35 True", "0+0=0 False", "10+25=35 True"}, Vistos)
        Assert.Empty(Errores)
    End Sub

    Private Sub Enter(ByVal Campo As TextBox)
        Campo.GetType().GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Campo, {New KeyPressEventArgs(ControlChars.Cr)})
    End Sub
End Class
