Imports CajaV10

''' <summary>
''' El agente que atiende (F2), el cliente y su descuento (F3) y los datos del cliente (F10) en la
''' caja. Los clientes son los de Data\Clientes.xml (un renglón por domicilio, BILL_TO o SHIP_TO) y
''' los descuentos del mes, DescuentosClientes\DescuentosClientes_AAAAM.rgl (el primer renglón no
''' cuenta; luego "numero_cliente=porcentaje").
''' </summary>
Public Class ClientesTests
    Implements IDisposable

    ''' <summary>Lo que estas pruebas dejan fuera de Data no pasa a las siguientes.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Ruta & "/DescuentosClientes") Then Directory.Delete(Ruta & "/DescuentosClientes", True)
        File.Delete(Ruta & "/AltaTitularELLEZA.log")
    End Sub

    ''' <summary>La instalación con dos clientes; Ana (1005) tiene 10% de descuento este mes.</summary>
    Private Sub InstalarConClientes()
        Instalar()
        Dim Dt As New DataTable("CATALOGO_CLIENTES")
        For Each Columna In {"CUSTOMER_ID", "numero_cliente", "PARTY_NAME", "NOMBRE", "REFERENCIA", "SITE_USE_CODE", "CUST_ACCT_SITE_ID", "RFC", "CALLE", "NUMERO_EXTERNO", "CODIGO_POSTAL", "CIUDAD", "ESTADO"}
            Dt.Columns.Add(Columna)
        Next
        Dt.Rows.Add("5", "1005", "ANA RUIZ", "ANA RUIZ LOPEZ", "12345678901", "BILL_TO", "501", "RUAA800101XX1", "REFORMA", "10", "06600", "CIUDAD DE MEXICO", "DF")
        Dt.Rows.Add("5", "1005", "ANA RUIZ", "ANA RUIZ LOPEZ", "", "SHIP_TO", "502", "RUAA800101XX1", "INSURGENTES", "20", "03100", "CIUDAD DE MEXICO", "DF")
        Dt.Rows.Add("6", "1006", "LUIS PEREZ", "LUIS PEREZ GIL", "", "BILL_TO", "601", "PEGL700101XX2", "JUAREZ", "5", "44100", "GUADALAJARA", "JC")
        Dim Ds As New DataSet
        Ds.Tables.Add(Dt)
        Ds.WriteXml(Ruta & "/Data/Clientes.xml")
        If Directory.Exists(Ruta & "/DescuentosClientes") Then Directory.Delete(Ruta & "/DescuentosClientes", True)
        Directory.CreateDirectory(Ruta & "/DescuentosClientes")
        File.WriteAllText(Ruta & "/DescuentosClientes/DescuentosClientes_" & Today.Year & Today.Month & ".rgl",
                          "DESCUENTOS CLIENTES" & vbCrLf & "1005=10" & vbCrLf & "1006=5")
    End Sub

    ''' <summary>F3, busca "ANA" y la aplica.</summary>
    Private Sub ElegirAna(ByVal C As Global.CajaV10.CajaV10)
        Responder(En(Of BuscarCliente)(Sub(B)
                                           B.TEXTBOX_ClaveProducto.Text = "ANA"
                                           B.BOTON_Aplicar.PerformClick()
                                       End Sub))
        Tecla(C, Keys.F3)
        Esperar(Function() SinResponder() = 0)
    End Sub

    <Fact>
    Public Sub F2EligeAgenteQueAtiende()
        Instalar()
        Dim C = AbrirCaja()
        DataBaseControl.InsertaTabla_REGISTRO_AGENTES("MARIA LOPEZ")
        DataBaseControl.InsertaTabla_REGISTRO_AGENTES("JUAN DIAZ")
        Dim Listados = 0
        Responder(En(Of BuscarAgente)(Sub(B)
                                          Listados = B.DATAGRID_Agente.Rows.Count
                                          B.TEXTBOX_ClaveProducto.Text = "JUAN"
                                          B.BOTON_Aplicar.PerformClick()
                                      End Sub))
        Tecla(C, Keys.F2)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal(2, Listados)
        Assert.Equal("JUAN DIAZ", Trim(C.LABEL_Atiende.Text))
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub F3EligeClienteYSuDescuentoBajaLosPrecios()
        InstalarConClientes()
        Dim C = AbrirCaja()
        ' Aplicar sin resultados no elige a nadie.
        Responder(En(Of BuscarCliente)(Sub(B)
                                           B.TEXTBOX_ClaveProducto.Text = "ZZZ"
                                           B.BOTON_Aplicar.PerformClick()
                                           B.BOTON_Cancelar.PerformClick()
                                       End Sub))
        Tecla(C, Keys.F3)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal("VENTA PUBLICO EN GENERAL", C.LABEL_Cliente.Text)
        ElegirAna(C)
        Assert.Contains("ANA RUIZ", C.LABEL_Cliente.Text)
        Assert.Equal("1005", CajaControlV10.ClienteId)
        Assert.Equal("Descuento al cliente del 10%", C.LABEL_DescuentoCliente.Text)
        Teclear(C, "7502")
        Dim Linea = DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP").Rows(0)
        Assert.Equal(25.0, Val(Linea("PRECIO_NORMAL")))
        Assert.Equal(22.5, Val(Linea("PRECIO_FINAL")))
        Assert.Equal("22.50", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub F10MuestraDomiciliosYDaDeAltaTitularConReferenciaValida()
        InstalarConClientes()
        Dim C = AbrirCaja()
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "/AltaTitularELLEZA.exe", Ruta & "/AltaTitularELLEZA.exe", True)
        Dim Log = Ruta & "/AltaTitularELLEZA.log"
        File.Delete(Log)
        ElegirAna(C)
        Dim Facturacion As DataTable = Nothing, Envio As DataTable = Nothing, Cliente = ""
        ' 12345678901 lleva dígito verificador 5: 123456789016 no es válida.
        Responder(En(Of InfoCliente)(Sub(F)
                                         Cliente = F.TEXTBOX_Cliente.Text
                                         Facturacion = F.DATAGRID_Facturacion.DataSource
                                         Envio = F.DATAGRID_Direccionenvio.DataSource
                                         Tecla(F, Keys.F2)
                                     End Sub), "123456789016", MsgBoxResult.Ok,
                  En(Of InfoCliente)(Sub(F) Tecla(F, Keys.F2)), "123456789015",
                  En(Of InfoCliente)(Sub(F)
                                         ' Dos altas a la vez se pisarían el renglón en el log del sustituto.
                                         Esperar(Function() File.Exists(Log) AndAlso File.ReadAllText(Log).EndsWith(vbLf))
                                         Tecla(F, Keys.F3)
                                     End Sub),
                  En(Of InfoCliente)(Sub(F) Tecla(F, Keys.Escape)))
        Tecla(C, Keys.F10)
        Esperar(Function() SinResponder() = 0)
        Assert.Contains("ANA RUIZ", Cliente)
        Assert.Equal("REFORMA", Facturacion.Rows.Cast(Of DataRow).Single()("CALLE"))
        Assert.Equal("INSURGENTES", Envio.Rows.Cast(Of DataRow).Single()("CALLE"))
        Esperar(Function() File.Exists(Log) AndAlso File.ReadAllLines(Log).Length = 2)
        Assert.Equal({"1005|BILL_TO|123456789015", "1005|SHIP_TO|"}, File.ReadAllLines(Log).OrderBy(Function(L) L))
        Assert.Empty(Errores)
    End Sub
End Class
