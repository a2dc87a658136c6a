Imports CajaV10

Public Class VentaTests
    Public Sub New()
        Instalar()
    End Sub

    ''' <summary>
    ''' La impresora: cada trabajo se copia a RutaPrinter y un archivo común guarda solo el último;
    ''' una FIFO, abierta por otro proceso que pasa todo a un archivo, lo junta como la impresora.
    ''' Devuelve lo impreso hasta el momento.
    ''' </summary>
    Private Function Impresora() As Func(Of String)
        Dim Fifo = Ruta & "/Impresora.fifo", Salida = Ruta & "/Impreso.prn"
        File.Delete(Fifo)
        File.WriteAllText(Salida, "")
        Process.Start("mkfifo", Fifo).WaitForExit()
        CajaControlV10.RutaPrinter = Fifo
        Dim Lector = Process.Start("sh", "-c ""exec cat 0<>'" & Fifo & "' >>'" & Salida & "'""")
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Lector.Kill()
        Return Function() File.ReadAllText(Salida, Text.Encoding.GetEncoding(28591))
    End Function

    <Fact>
    Public Sub CobroEnEfectivoConCambio()
        Dim C = AbrirCaja()
        Teclear(C, "7501")
        Teclear(C, "7502")
        CajaControlV10.CopiasTicket = 1
        Dim Impreso = Impresora()
        Responder(En(Of CobrarVenta)(Sub(F) Tecla(F, Keys.F5)), Pagar("50"), MsgBoxResult.Ok)
        Tecla(C, Keys.F4)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_TICKETS").Rows.Count)
        Assert.Equal(2, Pdv("SELECT * FROM REGISTRO_VENTA").Rows.Count)
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=1").Rows.Count)
        Assert.True(File.Exists(Ruta & "/Tickets/Ticket1.tck"))
        Esperar(Function() Impreso().Contains("GRACIAS"))
        Assert.Contains("Su Cambio=$15.00", Impreso())
        Assert.Equal("0.00", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub CobroConTarjetaSinExcederElTotal()
        Dim C = AbrirCaja()
        Teclear(C, "7502")
        Responder(En(Of CobrarVenta)(Sub(F) Tecla(F, Keys.F6)), Pagar("30"), MsgBoxResult.Ok,
                  En(Of FormaPago)(Sub(F)
                                       F.TEXTBOX_Autorización.Text = "AUT77"
                                       F.TEXTBOX_TotalRecibido.Text = "25"
                                       Tecla(F, Keys.F4)
                                   End Sub))
        Tecla(C, Keys.F4)
        Esperar(Function() SinResponder() = 0 AndAlso Not Global.CajaV10.My.MyProject.Forms.CobrarVenta.Visible)
        Dim Pago = Pdv("SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=1")
        Assert.Equal(1, Pago.Rows.Count)
        Assert.Equal("TARJETA", Trim(Pago.Rows(0)("FORMA_PAGO")))
        Assert.Single(Directory.GetFiles(Ruta & "/Tickets", "Ticket1_*.xml"))
        Assert.Equal("0.00", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub EscapeRegresaAlLogin()
        Dim C = AbrirCaja()
        Dim Entro = False
        Responder(MsgBoxResult.Yes, En(Of Global.EvvaRia.FORM_Login)(Sub(L)
                                                                         Entro = True
                                                                         L.TEXTBOX_Usuario.Text = "Admin"
                                                                         L.TEXTBOX_Contraseña.Text = "Admin2014"
                                                                         L.BOTON_IniciarSesion.PerformClick()
                                                                     End Sub))
        Tecla(C, Keys.Escape)
        Esperar(Function() SinResponder() = 0)
        Assert.False(C.Visible)
        Assert.True(Entro)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub BusquedaAgregaElProductoElegido()
        Dim C = AbrirCaja()
        Responder(En(Of BuscarProducto)(Sub(B)
                                            B.TEXTBOX_ClaveProducto.Text = "CREM"
                                            Tecla(B.TEXTBOX_ClaveProducto, Keys.Enter)
                                        End Sub),
                  En(Of BuscarProducto)(Sub(B) Tecla(B.TEXTBOX_ClaveProducto, Keys.Escape)))
        Tecla(C, Keys.F9)
        CajaControlV10.AccionProductoNoEncontrado = "ABRIRBUSQUEDA"
        Teclear(C, "9999")
        Esperar(Function() SinResponder() = 0)
        Dim Lineas = DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
        Assert.Equal(1, Lineas.Rows.Count)
        Assert.Equal("CREMA", Trim(Lineas.Rows(0)("DESCRIPCION")))
        Assert.Equal("25.00", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub

    Private Function Opcion(ByVal Indice As Integer) As Object
        Return En(Of MenuHerramientas)(Sub(M)
                                           M.LISTBOX_MenuHerramientas.SelectedIndex = Indice
                                           Tecla(M.LISTBOX_MenuHerramientas, Keys.Enter)
                                       End Sub)
    End Function

    <Fact>
    Public Sub CantidadesYRenglonesConSusTotales()
        Dim C = AbrirCaja()
        Teclear(C, "7501")
        Teclear(C, "7502")
        Responder("3", MsgBoxResult.Ok)
        Tecla(C, Keys.Down)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("85.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("4", C.LABEL_TotalCapturados.Text)
        Responder(Opcion(1), MsgBoxResult.Yes, MsgBoxResult.Ok)
        Tecla(C, Keys.F8)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("75.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("3", C.LABEL_TotalCapturados.Text)
        Responder(Opcion(2), "2", MsgBoxResult.Ok)
        Tecla(C, Keys.F8)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("50.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("2", C.LABEL_TotalCapturados.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub CodigoYEnterAgregaRenglon()
        Dim C = AbrirCaja()
        Teclear(C, "7501")
        Teclear(C, "7502")
        Assert.Equal(2, DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP").Rows.Count)
        Assert.Equal("35.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("2", C.LABEL_TotalCapturados.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub CobroConSaldoAFavor()
        Dim C = AbrirCaja()
        Teclear(C, "7502")
        File.Delete(Ruta & "/OtrasFormasPago.xml")
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "/MonederoElectronicoV11.exe", Ruta & "/MonederoElectronicoV11.exe", True)
        File.WriteAllText(Ruta & "/MonederoElectronicoV11.saldos", "T000007398|ANA|25")
        Dim Lista As String = ""
        Responder(En(Of CobrarVenta)(Sub(F) Tecla(F, Keys.F7)),
                  En(Of MenuOtrasFormasPago)(Sub(M)
                                                 Lista = String.Join(",", M.LISTBOX_MenuHerramientas.Items.Cast(Of Object))
                                                 Tecla(M.LISTBOX_MenuHerramientas, Keys.Enter)
                                             End Sub),
                  En(Of FormaPago)(Sub(F)
                                       Esperar(Function() F.TEXTBOX_TotalRecibido.Text = "25")
                                       Tecla(F, Keys.F4)
                                   End Sub))
        Tecla(C, Keys.F4)
        Esperar(Function() SinResponder() = 0 AndAlso Not Global.CajaV10.My.MyProject.Forms.CobrarVenta.Visible)
        Assert.Equal("1- Saldo a Favor,2- Salir", Lista)
        Dim Pago = Pdv("SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=1")
        Assert.Equal(1, Pago.Rows.Count)
        Assert.Equal("SALDO", Trim(Pago.Rows(0)("FORMA_PAGO")))
        Assert.Equal("0.00", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub PagoConCentavosSeBorraYSeEdita()
        Dim C = AbrirCaja()
        Teclear(C, "7502")
        Dim Efectivo = En(Of CobrarVenta)(Sub(F) Tecla(F, Keys.F5))
        Responder(Efectivo, Pagar("10.00"), Efectivo, Pagar("5.00"), Efectivo,
                  En(Of FormaPago)(Sub(F)
                                       ' Cargado para editar y luego borrado: el que queda se edita.
                                       Tecla(F.DATAGRID_Cuentas, Keys.Enter)
                                       Tecla(F.DATAGRID_Cuentas, Keys.Delete)
                                       Tecla(F.DATAGRID_Cuentas, Keys.Enter)
                                       F.TEXTBOX_TotalRecibido.Text = "25.00"
                                       Tecla(F, Keys.F4)
                                   End Sub), MsgBoxResult.Yes, MsgBoxResult.Ok)
        Tecla(C, Keys.F4)
        Esperar(Function() SinResponder() = 0 AndAlso Not Global.CajaV10.My.MyProject.Forms.CobrarVenta.Visible)
        Dim Ticket = File.ReadAllText(Ruta & "/Tickets/Ticket1.tck")
        Assert.Contains("Pago con: EFECTIVO=$25.00", Ticket)
        Assert.Contains("Su Cambio=$0.00", Ticket)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub FlechaArribaCambiaLaCantidadDelRenglonElegido()
        Dim C = AbrirCaja()
        Teclear(C, "7501")
        Teclear(C, "7502")
        Responder(En(Of EditaCantidadPersonalizada)(Sub(E)
                                                        Tecla(E, Keys.Up)
                                                        E.LIST_DescripcionesArticulos.SelectedIndex = 1
                                                        Tecla(E, Keys.D3)
                                                        Tecla(E, Keys.Enter)
                                                    End Sub), MsgBoxResult.Ok)
        Tecla(C, Keys.Up)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("85.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("4", C.LABEL_TotalCapturados.Text)
        ' Enter sin renglón elegido cierra sin cambiar nada.
        Responder(En(Of EditaCantidadPersonalizada)(Sub(E) Tecla(E, Keys.Enter)))
        Tecla(C, Keys.Up)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("85.00", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub HerramientasEditanDescuentanYAgreganUnProductoNuevo()
        Dim C = AbrirCaja()
        Teclear(C, "7501")
        Teclear(C, "7502")
        Responder(Opcion(0), En(Of EdicionRegistroVenta)(Sub(E) Tecla(E, Keys.Delete)), MsgBoxResult.Yes, MsgBoxResult.Ok)
        Tecla(C, Keys.F8)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("10.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("1", C.LABEL_TotalCapturados.Text)
        Responder(Opcion(0), En(Of EdicionRegistroVenta)(Sub(E)
                                                             Tecla(E, Keys.Oemplus)
                                                             Tecla(E, Keys.Oemplus)
                                                             Tecla(E, Keys.OemMinus)
                                                             Tecla(E, Keys.F6)
                                                             Tecla(E, Keys.Enter)
                                                         End Sub), "3", MsgBoxResult.Ok)
        Tecla(C, Keys.F8)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("30.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("3", C.LABEL_TotalCapturados.Text)
        Responder(Opcion(4), "10%")
        Tecla(C, Keys.F8)
        Esperar(Function() SinResponder() = 0)
        Responder(Opcion(6), En(Of ProductoNuevo)(Sub(P)
                                                      P.TEXTBOX_Descripcion.Text = "PAN"
                                                      P.TEXTBOX_UnidadMedida.Text = "PZA"
                                                      P.TEXTBOX_Precio.Text = "5.00"
                                                      P.BOTON_Aplicar.PerformClick()
                                                  End Sub), "7600")
        Tecla(C, Keys.F8)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("Descuento al cliente del 10%", C.LABEL_DescuentoCliente.Text)
        Assert.Equal("34.50", C.LABEL_TotalPagar.Text)
        Assert.Equal("4", C.LABEL_TotalCapturados.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub CodigoDesconocidoSuenaElErrorYLaVentaSigue()
        Dim C = AbrirCaja()
        CajaControlV10.AccionProductoNoEncontrado = "ERRORPLAY"
        File.Delete(Ruta & "/Audio/abort.wav")
        Responder("")
        Teclear(C, "9999")
        CajaControlV10.AccionProductoNoEncontrado = ""
        Teclear(C, "9999")
        Teclear(C, "7501")
        Assert.Equal("10.00", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub
End Class
