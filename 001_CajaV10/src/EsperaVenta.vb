' Runs one long job for the point-of-sale screens while this wait form is open, chosen by the
' ExeTimer text the caller sets before showing it. Load resets the status fields and enables the
' matching one-shot timer together with TIMER_CheckErrorCerrar, so each job runs on the UI thread
' from a Tick after Load returns. Each job handler disables its own timer first and works against
' shared module state and other forms such as CobrarVenta, CajaV10, AltaPaso2 and AltaPaso4. It
' then sets EsperaTimerProceso on success, or EsperaTimerError and EsperaTimerParametro on a
' caught exception, and closes the form. The sale job registers payments, prints the ticket and
' writes a ticket XML. The cancel job turns that XML into a credit-note XML and hands it to an
' external program, and the remaining jobs load catalogues, combo lists or startup data.
Imports EvvaRia
Public Class EsperaVenta
    ''' <summary>
    ''' Job name that Load matches against its Select Case texts. A text that matches no case starts
    ''' no job timer, so only the check timer runs and the form is not closed by it.
    ''' </summary>
    Public ExeTimer As String
    ''' <summary>
    ''' Inputs for the EJECUTA QUERY job: the SQL text and the connection passed as they stand to
    ''' AC_PDV.QueryExe.
    ''' </summary>
    Public ExeQuery As String
    Public ExeConexion As String
    ''' <summary>
    ''' Result of the EJECUTA QUERY job. It is replaced only when the query succeeds, so after a
    ''' failure it still holds the previous table or the empty one created here.
    ''' </summary>
    Public ExeDt As New DataTable
    ''' <summary>
    ''' Status flags set by the job handlers: EsperaTimerProceso becomes True when a job finishes
    ''' without an exception, EsperaTimerError when one is caught, and EsperaTimerParametro then
    ''' holds that exception's message.
    ''' </summary>
    Public EsperaTimerProceso As Boolean
    Public EsperaTimerError As Boolean
    Public EsperaTimerParametro As String = ""
    ''' <summary>
    ''' Input for the APLICA PREORDEN job: the pre-sale number, read with Val. Empty text gives 0,
    ''' and text with leading digits such as 12A gives 12.
    ''' </summary>
    Public EsperaValorId As String = ""


    Private Sub EsperaVenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub
    ''' <summary>
    ''' Clears the status left by any earlier run so TIMER_CheckErrorCerrar cannot close the form on
    ''' stale flags, then starts at most one job timer.
    ''' </summary>
    Private Sub EsperaVenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EsperaTimerProceso = False
        EsperaTimerError = False
        EsperaTimerParametro = ""
        Select Case ExeTimer
            Case "Actualiza Sistema"
                TIMER_ActualizaSistema.Enabled = True
            Case "APLICA PREORDEN"
                TIMER_AplicaPreorden.Enabled = True
            Case "CARGAR USUARIOS"
                TIMER_CargarUsuarios.Enabled = True
            Case "CARGAR CIERRES Y APERTURAS"
                TIMER_CargaAperturaCierre.Enabled = True
            Case "CARGA PROMOCION MENSUAL"
                TIMER_CargaPromocionMensual.Enabled = True
            Case "VENTA"
                TIMER_ExeAplicaVenta.Enabled = True
            Case "CANCELA TICKET"
                TIMER_ExeCancelaTicket.Enabled = True
            Case "REINICIAR VENTA"
                TIMER_ReiniciarVenta.Enabled = True
            Case "CONSULTA CURP"
                TIMER_ValidarCURP.Enabled = True
            Case "CARGAR MUNICIPIOS"
                TIMER_CargarMunicipios.Enabled = True
            Case "CARGAR ESTADOS"
                TIMER_CargaEstados.Enabled = True
            Case "FILTRA CODIGO POSTAL"
                TIMER_FiltrarCodigoPostal.Enabled = True
            Case "EJECUTA QUERY"
                TIMER_ExeQuery.Enabled = True
            Case "INICIANIZA PROGRAMA"
                TIMER_Inicializar.Enabled = True
        End Select
        ' The check timer is enabled for every job. It disables itself on its first tick, so it
        ' closes the form only if a job has already set a flag by then; otherwise the job
        ' handler's own Close ends the form.
        TIMER_CheckErrorCerrar.Enabled = True
    End Sub


    ''' <summary>
    ''' Finishes a sale after payment. The first row of the CobrarVenta payment grid registers the
    ''' sale and yields the ticket number, and each later grid row is added as a payment under that
    ''' ticket. It then builds the printed ticket text and a DataSet with TICKET, FACTURA, DETALLE
    ''' and FORMAS_PAGO tables. The text goes to a .tck file and the printer, and the DataSet goes
    ''' to an XML file named after the ticket, the movement number and the store codes.
    ''' </summary>
    Private Sub TIMER_ExeAplicaVenta_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_ExeAplicaVenta.Tick
        ' Disabling first makes the tick one-shot. Message boxes below keep processing window
        ' messages, and an enabled timer could otherwise start the same sale a second time.
        TIMER_ExeAplicaVenta.Enabled = False
        Try
            Dim TicketActual As Integer = 0
            ' TotalPagado and TotalPagar are label text; TotalPagar is the sale total minus the amount
            ' paid, so its negation is the change printed and shown at the end.
            Dim RegistroTicket As String = "", TotalPagado As String = CobrarVenta.LABEL_TotalPagado.Text, TotalPagar As String = CobrarVenta.LABEL_TotalPagar.Text, DescuentoTotal As String = "0"
            Dim DtPrecioAplicar As New DataTable, MontoTotalDeCompra As Double = 0
            ' DtPrecioAplicar is used side by side with DtPreordenTemp by row index below, so both
            ' must hold the same articles in the same order. If DtPrecioAplicar has fewer rows,
            ' reading a missing row throws.
            DtPrecioAplicar = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")

            ' Row 0 of the grid creates the sale, and later rows only add payments to
            ' TicketActual. If registration or any payment insert fails, TicketActual becomes 0,
            ' the remaining rows are skipped and no ticket is printed, while payments already
            ' written stay.
            For Index = 0 To CobrarVenta.DATAGRID_FormasPago.RowCount - 1
                If Index = 0 Then
                    'REGISTRAR VENTA
                    If CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value = "EFECTIVO" Then
                        ' When the first form of payment is cash and the customer paid more than
                        ' TotalVenta, the sale is registered for TotalVenta instead of the
                        ' tendered cash. Example: a total of 160 paid with 200 cash registers 160.
                        If CDbl(CajaControlV10.TotalPagado) > CDbl(TotalVenta) Then
                            TicketActual = CajaControlV10.RegistrarVenta(CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value, "PESOS MEXICANOS", "PESOS MEXICANOS", "1", TotalVenta)
                        Else
                            TicketActual = CajaControlV10.RegistrarVenta(CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value, "PESOS MEXICANOS", "PESOS MEXICANOS", "1", CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("MONTO").Value)
                        End If
                    Else
                        TicketActual = CajaControlV10.RegistrarVenta(CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value, "PESOS MEXICANOS", "PESOS MEXICANOS", "1", CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("MONTO").Value)
                    End If
                Else
                    If TicketActual <> 0 Then
                        If CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value = "EFECTIVO" Then
                            If CDbl(CajaControlV10.TotalPagado) > CDbl(TotalVenta) Then
                                ' For a later cash row with overpayment, TotalPagar, which is
                                ' negative when overpaid, is added to the row amount. This records
                                ' the cash less the change: MONTO 200 with TotalPagar -40 stores
                                ' 160.
                                If DataBaseControl.InsertaTabla_REGISTRO_PAGOS(TicketActual, CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value, "PESOS MEXICANOS", "PESOS MEXICANOS", "1", Val(CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("MONTO").Value) + TotalPagar, 1) = True Then
                                Else
                                    MsgBox("Error al Registrar la venta")
                                    TicketActual = 0
                                End If
                            Else
                                If DataBaseControl.InsertaTabla_REGISTRO_PAGOS(TicketActual, CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value, "PESOS MEXICANOS", "PESOS MEXICANOS", "1", CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("MONTO").Value, 1) = True Then
                                Else
                                    MsgBox("Error al Registrar la venta")
                                    TicketActual = 0
                                End If
                            End If
                        Else
                            If DataBaseControl.InsertaTabla_REGISTRO_PAGOS(TicketActual, CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("FORMA_PAGO").Value, "PESOS MEXICANOS", "PESOS MEXICANOS", "1", CobrarVenta.DATAGRID_FormasPago.Rows(Index).Cells("MONTO").Value, 1) = True Then
                            Else
                                MsgBox("Error al Registrar la venta")
                                TicketActual = 0
                            End If
                        End If
                    End If
                End If
            Next
            ' TicketActual still being 0 means registration or a payment insert failed. Only this
            ' message is shown, and the flag set after the If still marks the job as finished.
            If TicketActual = 0 Then
                MsgBox("Error al Registrar la Venta", MsgBoxStyle.Critical)
            Else
                RegistroTicket = RegistroTicket & CajaControlV10.EncabezadoTicket & vbNewLine & vbNewLine
                ' Any hyphens in TimeString are replaced with colons, so the printed time uses
                ' colons as separators.
                RegistroTicket = RegistroTicket & "Fecha: " & CajaControlV10.FechaSistema & "   Hora:" & Replace(TimeString(), "-", ":", , , CompareMethod.Binary) & vbNewLine
                ' Store codes that are missing or zero are printed as 1 for all three.
                If Val(UnidadNegocio) = 0 Or Val(Canal) = 0 Or Val(Sucursal) = 0 Then
                    RegistroTicket = RegistroTicket & "Negocio: " & 1 & "     Canal: " & 1 & "     Sucursal:" & 1 & vbNewLine
                Else
                    RegistroTicket = RegistroTicket & "Negocio: " & UnidadNegocio & "     Canal: " & Canal & "     Sucursal:" & Sucursal & vbNewLine
                End If
                ' Caja is shared state, so setting it to 1 here also changes the XML file name
                ' below and every later ticket and register lookup.
                If Val(Caja) = 0 Then
                    Caja = 1
                End If
                RegistroTicket = RegistroTicket & "Caja: " & Caja & "     Ticket: " & TicketActual & "     Orden:" & NumOrden & vbNewLine
                RegistroTicket = RegistroTicket & "Atendio: " & Trim(CajaV10.LABEL_Atiende.Text) & vbNewLine
                RegistroTicket = RegistroTicket & "Detalle:" & vbNewLine
                RegistroTicket = RegistroTicket & "****************************************" & vbNewLine

                ' Columns added by name alone hold strings. Every value written into this DataSet,
                ' including True, False and numbers, is therefore stored and serialised as text.
                Dim DsTickets As New DataSet
                Dim DrTickets As DataRow
                Dim DrTicketsDetalle As DataRow
                Dim DrFacturas As DataRow
                Dim DrFormasPago As DataRow

                ' Errors while building the schema are only shown. The code after this block still
                ' runs and then fails on any table that was not added.
                Try
                    DsTickets.Tables.Add("TICKET")

                    DsTickets.Tables("TICKET").Columns.Add("LINEA_CONTEXT")
                    DsTickets.Tables("TICKET").Columns.Add("SERIE")
                    DsTickets.Tables("TICKET").Columns.Add("FOLIO")

                    'SUB_INVENTARIO
                    DsTickets.Tables("TICKET").Columns.Add("SUB_INVENTARIO")
                    DsTickets.Tables("TICKET").Columns.Add("CLAVE_VENDEDORA")
                    DsTickets.Tables("TICKET").Columns.Add("LOTE_FUENTE")
                    DsTickets.Tables("TICKET").Columns.Add("LIBRO_CONTABLE")
                    DsTickets.Tables("TICKET").Columns.Add("TIPO_LINEA")
                    DsTickets.Tables("TICKET").Columns.Add("TIPO_MONEDA")
                    DsTickets.Tables("TICKET").Columns.Add("TIPO_DOCUMENTO")
                    DsTickets.Tables("TICKET").Columns.Add("TERMINO_PAGO_ID")
                    DsTickets.Tables("TICKET").Columns.Add("CLIENTE_FACTURA_ID")
                    DsTickets.Tables("TICKET").Columns.Add("DIRECCION_FACTURA_ID")
                    DsTickets.Tables("TICKET").Columns.Add("CLIENTE_RECIBE_ID")
                    DsTickets.Tables("TICKET").Columns.Add("DIRECCION_RECIBE_ID")
                    DsTickets.Tables("TICKET").Columns.Add("FECHA_TICKET")
                    DsTickets.Tables("TICKET").Columns.Add("FECHA_FACTURA")
                    DsTickets.Tables("TICKET").Columns.Add("FECHA_CONTABLE")
                    DsTickets.Tables("TICKET").Columns.Add("VENDEDOR_ID")
                    DsTickets.Tables("TICKET").Columns.Add("ORGANIZACION_INV_ID")
                    DsTickets.Tables("TICKET").Columns.Add("ORGANIZACION_OU_ID")
                    DsTickets.Tables("TICKET").Columns.Add("TIPOTRANSACCION_SALIDA")
                    DsTickets.Tables("TICKET").Columns.Add("ORIGEN_TRANSACCION")
                    DsTickets.Tables("TICKET").Columns.Add("DISPOSITION_ID")

                    DsTickets.Tables.Add("FACTURA")
                    DsTickets.Tables("FACTURA").Columns.Add("RESPONSABILIDAD")
                    DsTickets.Tables("FACTURA").Columns.Add("CUSTOMER_TRX_ID")
                    DsTickets.Tables("FACTURA").Columns.Add("TRX_NUMBER")
                    DsTickets.Tables("FACTURA").Columns.Add("SERIE")
                    DsTickets.Tables("FACTURA").Columns.Add("FOLIO")
                    DsTickets.Tables("FACTURA").Columns.Add("PROCESO_IMPRESION")
                    DsTickets.Tables("FACTURA").Columns.Add("POR_ENVIAR")
                    DsTickets.Tables("FACTURA").Columns.Add("CON_ERROR")
                    DsTickets.Tables("FACTURA").Columns.Add("ENVIADA")

                    ' FACTURA and TICKET each get exactly one row: FACTURA with zero identifiers
                    ' and FALSE status texts, and TICKET with every column left empty.
                    DrFacturas = DsTickets.Tables("FACTURA").NewRow
                    DrFacturas("CUSTOMER_TRX_ID") = 0
                    DrFacturas("TRX_NUMBER") = 0
                    DrFacturas("FOLIO") = 0
                    DrFacturas("PROCESO_IMPRESION") = "FALSE"
                    DrFacturas("POR_ENVIAR") = "FALSE"
                    DrFacturas("CON_ERROR") = "FALSE"
                    DrFacturas("ENVIADA") = "FALSE"
                    DsTickets.Tables("FACTURA").Rows.Add(DrFacturas)


                    DrTickets = DsTickets.Tables("TICKET").NewRow
                    'Agregar datos a insertar
                    DsTickets.Tables("TICKET").Rows.Add(DrTickets)
                    ' AcceptChanges only marks rows as unchanged. WriteXml writes the current
                    ' values of the rows whatever their state, so these calls do not alter the
                    ' saved file.
                    DsTickets.AcceptChanges()

                    DsTickets.Tables.Add("DETALLE")
                    DsTickets.Tables("DETALLE").Columns.Add("MOVIMIENTO_INVENTARIO_ID")
                    DsTickets.Tables("DETALLE").Columns.Add("ES_DESCUENTO")
                    DsTickets.Tables("DETALLE").Columns.Add("DESCUENTO")
                    DsTickets.Tables("DETALLE").Columns.Add("DESCRIPCION")
                    DsTickets.Tables("DETALLE").Columns.Add("MONTO")
                    DsTickets.Tables("DETALLE").Columns.Add("CANTIDAD")
                    DsTickets.Tables("DETALLE").Columns.Add("PRECIO")
                    DsTickets.Tables("DETALLE").Columns.Add("PRODUCTO_ID")
                    DsTickets.Tables("DETALLE").Columns.Add("ARTICULO_ID")
                    DsTickets.Tables("DETALLE").Columns.Add("UNIDAD_MEDIDA")
                    DsTickets.Tables("DETALLE").Columns.Add("LOTE_DESCUENTO")
                    DsTickets.Tables("DETALLE").Columns.Add("MONEDERO")
                    DsTickets.Tables("DETALLE").Columns.Add("CLAVE_MONEDERO")
                    DsTickets.Tables("DETALLE").Columns.Add("ESTATUS_MONEDERO")

                    DsTickets.Tables("DETALLE").Columns.Add("ESTATUS_INV")
                    DsTickets.Tables("DETALLE").Columns.Add("ERROR_INV")
                    DsTickets.Tables("DETALLE").Columns.Add("ESTATUS_INTER")
                    DsTickets.Tables("DETALLE").Columns.Add("ERROR_INTER")

                    DsTickets.AcceptChanges()
                    DsTickets.Tables.Add("FORMAS_PAGO")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("FORMA_PAGO")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("MONTO")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("COMENTARIOS")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("REFERENCIA")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("CUENTA_BANCARIA")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("ORGANIZACION_OU_ID")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("APLICADO")
                    DsTickets.Tables("FORMAS_PAGO").Columns.Add("TIPO_DESCUENTO")
                    DsTickets.AcceptChanges()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' Each article prints two 40-character lines. The first holds the article id in 14
                ' characters, quantity in 4, unit in 10 and the amount at normal price
                ' right-aligned in 12; the second holds the description in 40.
                For index = 0 To DtPreordenTemp.Rows.Count - 1
                    RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("ARTICULO_ID")), 14, ImprimirControlV10.AlineacionText.Izquierda) & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD")), 4, ImprimirControlV10.AlineacionText.Izquierda) & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("UNIDAD")), 10, ImprimirControlV10.AlineacionText.Izquierda) & ImprimirControlV10.AjustaBloque("$ " & (Val(Trim(DtPreordenTemp.Rows(index).Item("PRECIO_NORMAL"))) * Val(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD")))), 12, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                    RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("DESCRIPCION")), 40, ImprimirControlV10.AlineacionText.Izquierda) & vbNewLine
                    ' A failure on one detail row shows a message and the loop continues. In that
                    ' case the XML lacks that row while the printed ticket still lists the
                    ' article.
                    Try
                        DrTicketsDetalle = DsTickets.Tables("DETALLE").NewRow

                        DrTicketsDetalle("MOVIMIENTO_INVENTARIO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("NUM"))
                        DrTicketsDetalle("ES_DESCUENTO") = False
                        DrTicketsDetalle("DESCUENTO") = 0
                        DrTicketsDetalle("DESCRIPCION") = Trim(DtPrecioAplicar.Rows(index).Item("DESCRIPCION"))
                        DrTicketsDetalle("MONTO") = Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))) * Val(Trim(DtPrecioAplicar.Rows(index).Item("CANTIDAD")))
                        DrTicketsDetalle("CANTIDAD") = Trim(DtPrecioAplicar.Rows(index).Item("CANTIDAD"))
                        DrTicketsDetalle("PRECIO") = Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))
                        DrTicketsDetalle("PRODUCTO_ID") = DBNull.Value
                        DrTicketsDetalle("ARTICULO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("ARTICULO_ID"))
                        DrTicketsDetalle("UNIDAD_MEDIDA") = DBNull.Value
                        DrTicketsDetalle("LOTE_DESCUENTO") = Trim(DtPrecioAplicar.Rows(index).Item("LOCALIZADOR"))
                        DrTicketsDetalle("MONEDERO") = "0"
                        DrTicketsDetalle("CLAVE_MONEDERO") = "0"
                        DrTicketsDetalle("ESTATUS_MONEDERO") = "FALSE"
                        DrTicketsDetalle("ESTATUS_INV") = "FALSE"
                        DrTicketsDetalle("ERROR_INV") = "FALSE"
                        DrTicketsDetalle("ESTATUS_INTER") = "FALSE"
                        DrTicketsDetalle("ERROR_INTER") = "FALSE"

                        DsTickets.Tables("DETALLE").Rows.Add(DrTicketsDetalle)
                        DsTickets.Tables("DETALLE").AcceptChanges()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    ' When the final price differs from the normal price, a discount line is
                    ' printed and a second DETALLE row is added, with ES_DESCUENTO True and a
                    ' negative amount and quantity. Example: normal 100, final 80, quantity 2
                    ' prints Descuento $ -40 and stores MONTO -40, CANTIDAD -2 and PRECIO 20.
                    If CDbl(Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL"))) <> CDbl(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))) Then
                        RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque("Descuento $ -" & ContableControlV10.RedondearDecimales(Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")) - Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL"))) * Val(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD"))), 2), 40, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                        Try
                            DrTicketsDetalle = DsTickets.Tables("DETALLE").NewRow

                            DrTicketsDetalle("MOVIMIENTO_INVENTARIO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("NUM"))
                            DrTicketsDetalle("ES_DESCUENTO") = True
                            ' DESCUENTO is the percentage off: 100 minus final price times 100
                            ' over normal price, rounded to two places, so final 80 and normal 100
                            ' give 20. This value reads PRECIO_FINAL from DtPrecioAplicar, while
                            ' the amount and quantity read DtPreordenTemp.
                            DrTicketsDetalle("DESCUENTO") = ContableControlV10.RedondearDecimales(100 - ((Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_FINAL"))) * 100) / Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")))), 2)
                            DrTicketsDetalle("DESCRIPCION") = "DESCUENTO"
                            DrTicketsDetalle("MONTO") = CDbl(ContableControlV10.RedondearDecimales(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")) - Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL")), 2)) * Val(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD"))) * -1
                            DrTicketsDetalle("CANTIDAD") = Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD")) * -1
                            DrTicketsDetalle("PRECIO") = CDbl(ContableControlV10.RedondearDecimales(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")) - Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL")), 2))
                            DrTicketsDetalle("PRODUCTO_ID") = DBNull.Value
                            DrTicketsDetalle("ARTICULO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("ARTICULO_ID"))
                            DrTicketsDetalle("UNIDAD_MEDIDA") = DBNull.Value
                            DrTicketsDetalle("LOTE_DESCUENTO") = Trim(DtPrecioAplicar.Rows(index).Item("LOCALIZADOR"))
                            DrTicketsDetalle("ESTATUS_INV") = "FALSE"
                            DrTicketsDetalle("ERROR_INV") = "FALSE"
                            DrTicketsDetalle("ESTATUS_INTER") = "FALSE"
                            DrTicketsDetalle("ERROR_INTER") = "FALSE"

                            DsTickets.Tables("DETALLE").Rows.Add(DrTicketsDetalle)
                            DsTickets.Tables("DETALLE").AcceptChanges()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                    ' Adds the gross amount of each line. DescuentoTotal is a String, and VB converts
                    ' it to a number on each addition.
                    DescuentoTotal = DescuentoTotal + (CDbl(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))) * Val(Trim(DtPrecioAplicar.Rows(index).Item("CANTIDAD"))))

                Next

                ' The discount shown is the gross amount minus the sale total. Example: a gross of
                ' 200 and a TotalVenta of 160 give 40, printed as Descuento Total=$40 (Incluido);
                ' a result of 0 prints no discount line.
                DescuentoTotal = DescuentoTotal - TotalVenta
                DescuentoTotal = ContableControlV10.RedondearDecimales(DescuentoTotal, 2)
                RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque("Total=$" & ContableControlV10.RedondearDecimales(TotalVenta, 2), 40, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                If DescuentoTotal <> 0 Then
                    RegistroTicket = RegistroTicket & "Descuento Total=$" & DescuentoTotal & " (Incluido)" & vbNewLine
                End If
                RegistroTicket = RegistroTicket & "****************************************" & vbNewLine

                Dim NumberAuthorization As String = ""
                ' Payments for the ticket text and FORMAS_PAGO come from
                ' FormaPago.DtFormasPagoCuenta, not from the CobrarVenta grid used for
                ' registration. The first row is printed with Pago con: in front; apart from that,
                ' both branches build the same row.
                For IndexMedioDePago = 0 To FormaPago.DtFormasPagoCuenta.Rows.Count - 1
                    If IndexMedioDePago = 0 Then
                        RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque("Pago con: " & FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO") & "=$" & ContableControlV10.RedondearDecimales(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("MONTO"), 2), 40, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                        DrFormasPago = DsTickets.Tables("FORMAS_PAGO").NewRow

                        DrFormasPago("FORMA_PAGO") = FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO")
                        ' While TotalPagar is nonzero, each cash row's MONTO has TotalPagar added,
                        ' giving the cash kept: 200 cash with TotalPagar -40 stores 160. Non-cash
                        ' rows keep their own amount.
                        If TotalPagar <> 0 And FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO") = "EFECTIVO" Then
                            DrFormasPago("MONTO") = CDbl(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("MONTO")) + Val(TotalPagar)
                        Else
                            DrFormasPago("MONTO") = FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("MONTO")
                        End If
                        ' The reference for cash is the whole text of ReferenciaDeposito.txt in
                        ' the program folder. Other forms of payment use their trimmed
                        ' AUTORIZACION value, or X when that is blank.
                        If FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO") = "EFECTIVO" Then
                            NumberAuthorization = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\ReferenciaDeposito.txt")
                        Else
                            NumberAuthorization = Trim(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("AUTORIZACION"))
                            If NumberAuthorization = "" Then
                                NumberAuthorization = "X"
                            End If
                        End If
                        DrFormasPago("COMENTARIOS") = "X"
                        DrFormasPago("REFERENCIA") = NumberAuthorization
                        DrFormasPago("CUENTA_BANCARIA") = ELLEZA.CuentasFormasPago(Trim(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO")), 1)
                        DrFormasPago("APLICADO") = "FALSE"
                        ' CBool accepts True, False or numeric text in DESCUENTO. Any other text
                        ' throws, and the outer catch ends the job after the sale is already
                        ' registered.
                        DrFormasPago("TIPO_DESCUENTO") = CBool(Trim(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("DESCUENTO")))
                        DsTickets.Tables("FORMAS_PAGO").Rows.Add(DrFormasPago)
                        DsTickets.Tables("FORMAS_PAGO").AcceptChanges()
                    Else
                        RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO") & "=$" & ContableControlV10.RedondearDecimales(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("MONTO"), 2), 40, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                        DrFormasPago = DsTickets.Tables("FORMAS_PAGO").NewRow
                        DrFormasPago("FORMA_PAGO") = FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO")
                        If TotalPagar <> 0 And FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO") = "EFECTIVO" Then
                            DrFormasPago("MONTO") = CDbl(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("MONTO")) + Val(TotalPagar)
                        Else
                            DrFormasPago("MONTO") = FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("MONTO")
                        End If
                        If FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO") = "EFECTIVO" Then
                            NumberAuthorization = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\ReferenciaDeposito.txt")
                        Else
                            NumberAuthorization = Trim(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("AUTORIZACION"))
                            If NumberAuthorization = "" Then
                                NumberAuthorization = "X"
                            End If
                        End If
                        DrFormasPago("COMENTARIOS") = "X"
                        DrFormasPago("REFERENCIA") = NumberAuthorization
                        DrFormasPago("CUENTA_BANCARIA") = ELLEZA.CuentasFormasPago(Trim(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("FORMA_PAGO")), 1)
                        DrFormasPago("APLICADO") = "FALSE"
                        DrFormasPago("TIPO_DESCUENTO") = CBool(Trim(FormaPago.DtFormasPagoCuenta.Rows(IndexMedioDePago).Item("DESCUENTO")))
                        DsTickets.Tables("FORMAS_PAGO").Rows.Add(DrFormasPago)
                        DsTickets.Tables("FORMAS_PAGO").AcceptChanges()
                    End If
                Next
                ' The change is the negated TotalPagar: -40 prints Su Cambio=$40, and a balance of
                ' 0 prints 0.
                RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque("Su Cambio=$" & ContableControlV10.RedondearDecimales(-Val(TotalPagar), 2), 40, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                RegistroTicket = RegistroTicket & vbNewLine & PieDeTicket
                ' The plain-text copy is Ticket followed by the ticket number and .tck, in the
                ' Tickets folder that the startup job creates.
                ArchivosControl.CreaArchivo(Application.StartupPath & "\Tickets\Ticket" & TicketActual & ".tck", RegistroTicket, False)

                'Guardar Ticket XML
                Dim NumeroMov As Integer = ELLEZA.MovFactura(TicketActual)

                Try
                    ' The XML name is Ticket, the ticket number, _1_, NumeroMov, then business
                    ' unit, channel, branch and register as numbers. Example: ticket 57, movement
                    ' 1 and codes 2, 3, 4 and 1 give Ticket57_1_1_2_3_4_1.xml.
                    DsTickets.WriteXml(Application.StartupPath & "\Tickets\Ticket" & TicketActual & "_1_" & NumeroMov & "_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml")

                    ' The network copy is made only when TicketsRed is set. File.Copy without
                    ' overwrite throws when the target exists; that exception, like a failed
                    ' write, is only shown, and the ticket still prints.
                    If TicketsRed <> "" Then
                        IO.File.Copy(Application.StartupPath & "\Tickets\Ticket" & TicketActual & "_1_" & NumeroMov & "_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml", TicketsRed & "\Ticket" & TicketActual & "_1_" & NumeroMov & "_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml")
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' Printer selects the mini-printer calls; otherwise the general printer path is
                ' used. In both cases the drawer opens once and the ticket prints and cuts
                ' CopiasTicket times, so a count of 0 prints nothing.
                If Printer Then
                    If AbrirCajon Then
                        MiniPrinterControlV10.AbrirCajonMiniPrinterV10(RutaPrinter, "EPSON")
                    End If
                    For CopiasImpTicket = 1 To CopiasTicket
                        MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(RegistroTicket, RutaPrinter, "EPSON")
                        MiniPrinterControlV10.CortarPapelMiniPrinterV10(RutaPrinter, "EPSON")
                    Next
                Else
                    If AbrirCajon Then
                        MiniPrinterControlV10.AbrirCajonPrinter(RutaPrinter, "EPSON")
                    End If
                    For CopiasImpTicket = 1 To CopiasTicket
                        ImprimirControlV10.Imprimir(RegistroTicket, RutaPrinter)
                        MiniPrinterControlV10.CortarPapelPrinter(RutaPrinter, "EPSON")
                    Next
                End If
                ' A nonzero TotalPagar reminds the cashier to hand over the change, using the same
                ' negated amount printed on the ticket.
                If TotalPagar <> 0 Then
                    MsgBox("Favor de entregar el Cambio al cliente: $ " & ContableControlV10.RedondearDecimales(-Val(TotalPagar), 2))
                End If

                ' Close does not leave the handler, so the flag assignment after the If still
                ' runs, and the form is closed again after the Try.
                Me.Close()
            End If
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cancels the ticket held in CajaControlV10.CancelaNumTicket and, on success, builds a
    ''' credit-note XML from that ticket's sale XML. Every DETALLE row is negated and relabelled,
    ''' and NOTA_CREDITO and REVERSOS tables with one FALSE-status row each are added. The result is
    ''' written with _2_1_ in its name, then SlaveRemoteService.exe is started hidden with the local
    ''' path and the TicketsRed path joined by a vertical bar, and the handler does not wait for it.
    ''' </summary>
    Private Sub TIMER_ExeCancelaTicket_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_ExeCancelaTicket.Tick
        TIMER_ExeCancelaTicket.Enabled = False
        Try
            ' Val turns the ticket text into a number. A False result clears CancelaNumTicket and
            ' only shows a message.
            If CajaControlV10.CancelaTicket(Val(CajaControlV10.CancelaNumTicket)) Then

                Dim DsTickets As New DataSet
                Dim DrReverso As DataRow
                Dim DrNotaCredito As DataRow
                Dim MontoTicketOriginal As String = "0", MontoTotalDeCompra As Double = 0
                Dim NumeroMovTck As Integer
                Try
                    ' Reads the sale file with 1 in the movement position. The sale was written
                    ' with the number from ELLEZA.MovFactura, so this finds it only when that
                    ' number was 1. The database cancel above has already succeeded, so a missing
                    ' or unreadable file is reported only by the message box and the ticket stays
                    ' cancelled.
                    DsTickets.ReadXml(Application.StartupPath & "\Tickets\Ticket" & CajaControlV10.CancelaNumTicket & "_1_1_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml")
                    'Actualizando Dataset
                    NumeroMovTck = ELLEZA.MovNotaCredito(CajaControlV10.CancelaNumTicket)

                    ' Each row keeps its article, price and lot values but gets
                    ' MOVIMIENTO_INVENTARIO_ID 1, ES_DESCUENTO False, DESCUENTO 0 and the
                    ' credit-note description, and its amount and quantity change sign. Example:
                    ' an article row with MONTO 200 and CANTIDAD 2 becomes -200 and -2, and its
                    ' discount row with -40 and -2 becomes 40 and 2.
                    For index = 0 To DsTickets.Tables("DETALLE").Rows.Count - 1
                        DsTickets.Tables("DETALLE").Rows(index).Item("MOVIMIENTO_INVENTARIO_ID") = 1
                        DsTickets.Tables("DETALLE").Rows(index).Item("ES_DESCUENTO") = False
                        DsTickets.Tables("DETALLE").Rows(index).Item("DESCUENTO") = 0
                        DsTickets.Tables("DETALLE").Rows(index).Item("DESCRIPCION") = "Aplicación de nota de crédito a factura "
                        DsTickets.Tables("DETALLE").Rows(index).Item("MONTO") = Val(Trim(DsTickets.Tables("DETALLE").Rows(index).Item("MONTO"))) * -1
                        DsTickets.Tables("DETALLE").Rows(index).Item("CANTIDAD") = Val(Trim(DsTickets.Tables("DETALLE").Rows(index).Item("CANTIDAD"))) * -1
                        DsTickets.Tables("DETALLE").Rows(index).Item("ESTATUS_INV") = "FALSE"
                        DsTickets.Tables("DETALLE").Rows(index).Item("ERROR_INV") = "FALSE"
                        DsTickets.Tables("DETALLE").Rows(index).Item("ESTATUS_INTER") = "FALSE"
                        DsTickets.Tables("DETALLE").Rows(index).Item("ERROR_INTER") = "FALSE"

                    Next
                    DsTickets.Tables.Add("NOTA_CREDITO")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("RESPONSABILIDAD")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("CUSTOMER_TRX_ID")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("TRX_NUMBER")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("SERIE")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("FOLIO")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("PROCESO_IMPRESION")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("POR_ENVIAR")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("CON_ERROR")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("ENVIADA")
                    DsTickets.Tables("NOTA_CREDITO").Columns.Add("APLICADA")

                    DrNotaCredito = DsTickets.Tables("NOTA_CREDITO").NewRow
                    DrNotaCredito("CUSTOMER_TRX_ID") = 0
                    DrNotaCredito("TRX_NUMBER") = 0
                    DrNotaCredito("FOLIO") = 0
                    DrNotaCredito("PROCESO_IMPRESION") = "FALSE"
                    DrNotaCredito("POR_ENVIAR") = "FALSE"
                    DrNotaCredito("CON_ERROR") = "FALSE"
                    DrNotaCredito("ENVIADA") = "FALSE"
                    DrNotaCredito("APLICADA") = "FALSE"
                    DsTickets.Tables("NOTA_CREDITO").Rows.Add(DrNotaCredito)
                    DsTickets.Tables("NOTA_CREDITO").AcceptChanges()

                    DsTickets.Tables.Add("REVERSOS")
                    DsTickets.Tables("REVERSOS").Columns.Add("REVERSO")
                    DrReverso = DsTickets.Tables("REVERSOS").NewRow
                    DrReverso("REVERSO") = "FALSE"
                    'Agregar datos a insertar
                    DsTickets.Tables("REVERSOS").Rows.Add(DrReverso)
                    DsTickets.Tables("REVERSOS").AcceptChanges()
                    DsTickets.AcceptChanges()
                    ' The job counts as done once the DataSet is built. A failure writing the file
                    ' or starting the service is only shown and does not set EsperaTimerError.
                    EsperaTimerProceso = True
                    'Guardar XML
                    Try
                        ' The credit-note file keeps the sale's ticket number and store codes, but
                        ' its type and movement part is fixed as _2_1_.
                        DsTickets.WriteXml(Application.StartupPath & "\Tickets\Ticket" & CajaControlV10.CancelaNumTicket & "_2_1_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml")
                        'Ejecutamos el RPA
                        Shell(Chr(34) & Application.StartupPath & "\SlaveRemoteService.exe" & Chr(34) & " " & Chr(34) & Application.StartupPath & "\Tickets\Ticket" & CajaControlV10.CancelaNumTicket & "_2_1_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml|" & CajaControlV10.TicketsRed & "\Ticket" & CajaControlV10.CancelaNumTicket & "_2_1_" & Val(UnidadNegocio) & "_" & Val(Canal) & "_" & Val(Sucursal) & "_" & Val(Caja) & ".xml" & Chr(34), AppWinStyle.Hide, False)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            Else
                CajaControlV10.CancelaNumTicket = ""
                MsgBox("Error al Cancelar el Ticket")
            End If
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets the sale screen only when the preorder grid has rows, first offering to save it
    ''' through CajaV10.GuardarPedido. With an empty grid nothing changes, but the job still reports
    ''' success.
    ''' </summary>
    Private Sub TIMER_ReiniciarVenta_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_ReiniciarVenta.Tick
        TIMER_ReiniciarVenta.Enabled = False
        Try
            If CajaV10.DATAGRID_Preorden.RowCount <> 0 Then
                If MsgBox("¿Desea Guardar cambios antes de Borrar la Venta?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    'GUARDAR PEDIDO
                    CajaV10.GuardarPedido()
                End If
                CajaV10.ReiniciaCajaV10()
            End If
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Acts on a CURP lookup result that Control_CURP already holds; the lookup itself is not made
    ''' in this handler.
    ''' </summary>
    Private Sub TIMER_ValidarCURP_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_ValidarCURP.Tick
        TIMER_ValidarCURP.Enabled = False
        Try
            ValidaCargaCurp()
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message

        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' RespValidaCurp is compared with three spellings of True and three of False, and any other
    ''' text is shown to the user as the message. On True, the decoded data fill the AltaPaso2 form,
    ''' whose fields are then disabled and made read-only before its Aplicar frame is shown.
    ''' </summary>
    Sub ValidaCargaCurp()
        If Control_CURP.RespValidaCurp = "True" Or Control_CURP.RespValidaCurp = "TRUE" Or Control_CURP.RespValidaCurp = "true" Then
            ' DatosCode_to_TEXTBOX is given Control_CURP.CodeCurp and must return True before the
            ' form is filled; a False result only shows an error.
            If Control_CURP.DatosCode_to_TEXTBOX(Control_CURP.CodeCurp) = True Then
                AltaPaso2.TodosEnable(False)
                AltaPaso2.TodosReadOnly(True)
                AltaPaso2.LlenaDatosCliente()
                MsgBox("Los datos se validaron con éxito. Presion F5 o de click en 'Aplicar' para dar de alta al Cliente", MsgBoxStyle.Information)
                AltaPaso2.FRAME_Aplicar.Visible = True
                Try

                Catch ex As Exception

                End Try
            Else
                MsgBox("Error al Codificar los Datos de la Respuesta de Gob")
            End If
        ElseIf Control_CURP.RespValidaCurp = "False" Or Control_CURP.RespValidaCurp = "FALSE" Or Control_CURP.RespValidaCurp = "false" Then
            MsgBox("Error de consulta. Puede deberse a que la Base de Datos del Gobierno no esté disponible o que no tenga Internet", MsgBoxStyle.Exclamation)
        Else
            MsgBox(Control_CURP.RespValidaCurp, MsgBoxStyle.Exclamation)
        End If
        ' This Close runs before the timer handler's own Close, so on this path the form is closed
        ' twice.
        Me.Close()
    End Sub
    Private Sub TIMER_CargarMunicipios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_CargarMunicipios.Tick
        TIMER_CargarMunicipios.Enabled = False
        Try
            CargaMunicipios()
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Maps the state text in AltaPaso4.COMBO_LugNac, written as a two-letter code, a hyphen and
    ''' the upper-case name, to the display name. With no return type it returns Object. Text with
    ''' no match, such as an empty combo, shows a message and still returns Aguascalientes, the
    ''' starting value.
    ''' </summary>
    Function EstadoSeleccionado()
        Dim Estado As String = "Aguascalientes"
        Select Case AltaPaso4.COMBO_LugNac.Text
            Case "AS-AGUASCALIENTES"
                Estado = "Aguascalientes"
            Case "BC-BAJA CALIFORNIA"
                Estado = "Baja California"
            Case "BS-BAJA CALIFORNIA SUR"
                Estado = "Baja California Sur"
            Case "CC-CAMPECHE"
                Estado = "Campeche"
            Case "CL-COAHUILA DE ZARAGOZA"
                Estado = "Coahuila de Zaragoza"
            Case "CM-COLIMA"
                Estado = "Colima"
            Case "CS-CHIAPAS"
                Estado = "Chiapas"
            Case "CH-CHIHUAHUA"
                Estado = "Chihuahua"
            Case "DF-DISTRITO FEDERAL"
                Estado = "Distrito Federal"
            Case "DG-DURANGO"
                Estado = "Durango"
            Case "GT-GUANAJUATO"
                Estado = "Guanajuato"
            Case "GR-GUERRERO"
                Estado = "Guerrero"
            Case "HG-HIDALGO"
                Estado = "Hidalgo"
            Case "JC-JALISCO"
                Estado = "Jalisco"
            Case "MC-MEXICO"
                Estado = "México"
            Case "MN-MICHOACAN DE OCAMPO"
                Estado = "Michoacan de Ocampo"
            Case "MS-MORELOS"
                Estado = "Morelos"
            Case "NT-NAYARIT"
                Estado = "Nayarit"
            Case "NL-NUEVO LEON"
                Estado = "Nuevo León"
            Case "OC-OAXACA"
                Estado = "Oaxaca"
            Case "PL-PUEBLA"
                Estado = "Puebla"
            Case "QT-QUERETARO DE ARTEAGA"
                Estado = "Querétaro de Arteaga"
            Case "QR-QUINTANA ROO"
                Estado = "Quintana Roo"
            Case "SP-SAN LUIS POTOSI"
                Estado = "San Luis Potosi"
            Case "SL-SINALOA"
                Estado = "Sinaloa"
            Case "SR-SONORA"
                Estado = "Sonora"
            Case "TC-TABASCO"
                Estado = "Tabasco"
            Case "TS-TAMAULIPAS"
                Estado = "Tamaulipas"
            Case "TL-TLAXCALA"
                Estado = "Tlaxcala"
            Case "VZ-VERACRUZ"
                Estado = "Veracruz"
            Case "YN-YUCATAN"
                Estado = "Yucatán"
            Case "ZS-ZACATECAS"
                Estado = "Zacatecas"
            Case Else
                MsgBox("No encontro ninguno")
        End Select
        Return Estado
    End Function
    ''' <summary>
    ''' Fills the municipality combo with every MUNICIPIO whose trimmed ESTADO equals the trimmed
    ''' state combo text. Single quotes are doubled so the text stays inside the SQL literal: O'X
    ''' becomes O''X.
    ''' </summary>
    Sub CargaMunicipios()
        Dim DtMunicipios As New DataTable
        DtMunicipios = AC_PDV.QueryExe(AltaPaso4.ConexionSepomex, "SELECT MUNICIPIO FROM MUNICIPIOS WHERE trim(ESTADO)='" & Trim(AltaPaso4.COMBO_LugNac.Text).Replace("'", "''") & "'")
        AltaPaso4.COMBO_Municipio.Items.Clear()
        For index = 0 To DtMunicipios.Rows.Count - 1
            AltaPaso4.COMBO_Municipio.Items.Add(Trim(DtMunicipios.Rows(index).Item("MUNICIPIO")))
        Next
        ' Selects the first municipality. When the query returns no rows, Items(0) throws; the
        ' Tick handler catches it, shows the message and sets EsperaTimerError, and the combo is
        ' left empty.
        AltaPaso4.COMBO_Municipio.Text = AltaPaso4.COMBO_Municipio.Items(0)
        AltaPaso4.COMBO_Municipio.Refresh()
    End Sub
    Private Sub TIMER_CargaEstados_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_CargaEstados.Tick
        TIMER_CargaEstados.Enabled = False
        Try
            CargaEstados()
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Replaces the state list with the ESTADO column of every ESTADOS row, in the order the query
    ''' returns them, and selects the first. An empty table throws on Items(0), as in
    ''' CargaMunicipios.
    ''' </summary>
    Sub CargaEstados()
        Dim DtEstados As New DataTable
        DtEstados = AC_PDV.QueryExe(AltaPaso4.ConexionSepomex, "SELECT * FROM ESTADOS")
        AltaPaso4.COMBO_LugNac.Items.Clear()
        For index = 0 To DtEstados.Rows.Count - 1
            AltaPaso4.COMBO_LugNac.Items.Add(Trim(DtEstados.Rows(index).Item("ESTADO")))
        Next
        AltaPaso4.COMBO_LugNac.Text = AltaPaso4.COMBO_LugNac.Items(0)
        AltaPaso4.COMBO_LugNac.Refresh()
    End Sub
    ''' <summary>
    ''' Closes the form only if a job has already finished or failed by this single tick.
    ''' </summary>
    Private Sub TIMER_CheckErrorCerrar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_CheckErrorCerrar.Tick
        TIMER_CheckErrorCerrar.Enabled = False
        Try
            If EsperaTimerError Or EsperaTimerProceso Then
                Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Looks up a postal code in LISTA_CP and, when found, copies the first match's state and
    ''' municipality into the AltaPaso4 combos. No match leaves both unchanged and still reports
    ''' success.
    ''' </summary>
    Private Sub TIMER_FiltrarCodigoPostal_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_FiltrarCodigoPostal.Tick
        TIMER_FiltrarCodigoPostal.Enabled = False
        Try
            Dim DtMunicipios As New DataTable
            DtMunicipios = AC_PDV.QueryExe(AltaPaso4.ConexionSepomex, "SELECT ESTADO,MUNICIPIO FROM LISTA_CP WHERE TRIM(CODIGO_POSTAL)='" & Trim(AltaPaso4.TEXTBOX_CodigoPostal.Text).Replace("'", "''") & "'")
            If DtMunicipios.Rows.Count > 0 Then
                AltaPaso4.COMBO_LugNac.Text = DtMunicipios.Rows(0).Item("ESTADO")
            End If
            If DtMunicipios.Rows.Count > 0 Then
                AltaPaso4.COMBO_Municipio.Text = DtMunicipios.Rows(0).Item("MUNICIPIO")
            End If
            ' TEXTBOX_Buscar is set to X and then emptied. Its Text therefore changes twice and
            ' ends empty even if it was already empty, so any TextChanged handler on it runs for
            ' both changes.
            If DtMunicipios.Rows.Count > 0 Then
                AltaPaso4.TEXTBOX_Buscar.Text = "X"
            End If
            If DtMunicipios.Rows.Count > 0 Then
                AltaPaso4.TEXTBOX_Buscar.Text = ""
            End If
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs the caller's ExeQuery on ExeConexion through AC_PDV.QueryExe and leaves the resulting
    ''' table in ExeDt.
    ''' </summary>
    Private Sub TIMER_ExeQuery_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_ExeQuery.Tick
        TIMER_ExeQuery.Enabled = False
        Try
            ExeDt = AC_PDV.QueryExe(ExeConexion, ExeQuery)
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Startup work runs in this order: icons, table checks, the register check, clearing or
    ''' creating PREORDEN_TEMP, the Tickets folder, and the product, stock and client catalogues
    ''' read from XML into shared tables. Several failures end the whole program with End, which
    ''' stops it at once without running form closing events.
    ''' </summary>
    Private Sub TIMER_Inicializar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_Inicializar.Tick

        TIMER_Inicializar.Enabled = False
        Try
            ConfiguracionIconos.CargaIconos()

            DataBaseControl.ValidaTablas()

            Dim DtSistemaCaja As New DataTable
            ' Loops until REGISTRO_CAJAS has a row for Caja. Any answer other than Retry ends the
            ' program. After Retry, input that matches one of the two accepted values allows a new
            ' register row with a typed description, and the loop then reads the table again. A
            ' wrong value, a blank description or a failed insert ends the program.
            Do
                DtSistemaCaja = DataBaseControl.AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_CAJAS WHERE CAJA_ID=" & Caja)
                If DtSistemaCaja.Rows.Count = 0 Then
                    If MsgBox("No se han configurado caja " & Caja & " para este sistema. Llame a sistemas para que configure correctamente.", MsgBoxStyle.AbortRetryIgnore) = MsgBoxResult.Retry Then
                        Dim Valor As String = InputBox("Sistemas", "Sistemas")

                        If Valor = "<ADMIN_PASSWORD>" Or Valor = "<SUPPORT_PASSWORD>" Then
                            Dim Descripcion As String = InputBox("Escriba la Descripcion de la caja:", "Caja " & Caja)
                            If Trim(Descripcion) = "" Then
                                End
                            End If
                            If DataBaseControl.InsertaTabla_REGISTRO_CAJAS(Caja, Sucursal, Descripcion, 0, 1) = True Then
                                MsgBox("Caja Configurada Correctamente")
                            Else
                                MsgBox("Error al configurar la caja.", MsgBoxStyle.Critical)
                                End
                            End If
                        Else
                            End
                        End If
                    Else
                        End
                    End If
                Else
                    Exit Do
                End If
            Loop

            ' Either branch leaves PREORDEN_TEMP ready for the sale and pre-sale jobs, which read
            ' it with SELECT *.
            If DataBaseControl.AC_TMP.TablaExiste(DataBaseControl.ConexionAccessTMP, "PREORDEN_TEMP", 0) = True Then
                DataBaseControl.BorrarTabla_PREORDEN_TEMP()
            Else
                DataBaseControl.CrearTabla_PREORDEN_TEMP()
            End If
            ' The sale job writes its .tck and .xml files into Tickets, so the folder must exist
            ' before the first sale.
            If IO.Directory.Exists(Application.StartupPath & "\Tickets") = False Then
                MkDir(Application.StartupPath & "\Tickets")
            End If

            Dim DsArchivosCXML As New DataSet
            ' A missing ProductosDetalle.xml runs CatalogoProductosZ10.exe and waits for it to
            ' exit; if the file is still absent, the program ends. Only the first table of the
            ' file is kept, as DtDatosInventarioDetalle.
            If IO.File.Exists(Application.StartupPath & "\Data\ProductosDetalle.xml") Then
                DsArchivosCXML.ReadXml(Application.StartupPath & "\Data\ProductosDetalle.xml")
            Else
                Shell(Application.StartupPath & "\CatalogoProductosZ10.exe", vbNormalFocus, True)
                If IO.File.Exists(Application.StartupPath & "\Data\ProductosDetalle.xml") = False Then
                    End
                End If
                DsArchivosCXML.ReadXml(Application.StartupPath & "\Data\ProductosDetalle.xml")
            End If
            DtDatosInventarioDetalle = DsArchivosCXML.Tables(0)

            Dim DsArchivosXMLExistencia As New DataSet
            ' CatArt.xml follows the same rule, running the same program when it is missing, and
            ' its first table becomes DtDatosArticulosExistencias.
            If IO.File.Exists(Application.StartupPath & "\Data\CatArt.xml") Then
                DsArchivosXMLExistencia.ReadXml(Application.StartupPath & "\Data\CatArt.xml")
            Else
                Shell(Application.StartupPath & "\CatalogoProductosZ10.exe", vbNormalFocus, True)
                If IO.File.Exists(Application.StartupPath & "\Data\CatArt.xml") = False Then
                    End
                End If
                DsArchivosXMLExistencia.ReadXml(Application.StartupPath & "\Data\CatArt.xml")
            End If
            DtDatosArticulosExistencias = DsArchivosXMLExistencia.Tables(0)

            Dim DsClientes As New DataSet
            ' The client catalogue is optional. Without Clients.xml, DtCliente keeps whatever it
            ' held; with it, the first table is renamed CATALOGO_CLIENTES before being shared.
            If IO.File.Exists(Application.StartupPath & "\Data\Clientes.xml") Then
                DsClientes.ReadXml(Application.StartupPath & "\Data\Clientes.xml")
                DsClientes.Tables(0).TableName = "CATALOGO_CLIENTES"
                DtCliente = DsClientes.Tables(0)
            Else
            End If


            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads REGISTRO_APERTURAS and REGISTRO_CIERRES into shared DataBaseControl tables. If the
    ''' second query throws, DtApertura already holds the new rows while DtCierre keeps the old
    ''' ones.
    ''' </summary>
    Private Sub TIMER_CargaAperturaCierre_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_CargaAperturaCierre.Tick
        TIMER_CargaAperturaCierre.Enabled = False
        Try
            DataBaseControl.DtApertura = DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM REGISTRO_APERTURAS")
            DataBaseControl.DtCierre = DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM REGISTRO_CIERRES")
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the month's promotion, customer discount and wallet rule files, each only if it
    ''' exists. A missing file leaves the earlier rule text in CajaControlV10 unchanged.
    ''' </summary>
    Private Sub TIMER_CargaPromocionMensual_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_CargaPromocionMensual.Tick
        TIMER_CargaPromocionMensual.Enabled = False
        Try
            'CARGAR PROMOCIONES
            If IO.File.Exists(Application.StartupPath & "\Promociones\Promocion_" & CDate(CajaControlV10.FechaSistema).Year & CDate(CajaControlV10.FechaSistema).Month & ".rgl") Then
                CajaControlV10.ReglaPromoMes = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\Promociones\Promocion_" & CDate(CajaControlV10.FechaSistema).Year & CDate(CajaControlV10.FechaSistema).Month & ".rgl")
            End If

            If IO.File.Exists(Application.StartupPath & "\DescuentosClientes\DescuentosClientes_" & CDate(CajaControlV10.FechaSistema).Year & CDate(CajaControlV10.FechaSistema).Month & ".rgl") Then
                CajaControlV10.ReglaDescuentosClientes = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\DescuentosClientes\DescuentosClientes_" & CDate(CajaControlV10.FechaSistema).Year & CDate(CajaControlV10.FechaSistema).Month & ".rgl")
            End If
            If IO.File.Exists(Application.StartupPath & "\Promociones\Monedero_" & CDate(CajaControlV10.FechaSistema).Year & CDate(CajaControlV10.FechaSistema).Month & ".rgl") Then
                CajaControlV10.ReglaMonedero = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\Promociones\Monedero_" & CDate(CajaControlV10.FechaSistema).Year & CDate(CajaControlV10.FechaSistema).Month & ".rgl")
            End If
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()

    End Sub
    ''' <summary>
    ''' Only marks the job as done and closes the form.
    ''' </summary>
    Private Sub TIMER_FondoCaja_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_FondoCaja.Tick
        TIMER_FondoCaja.Enabled = False
        Try
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Creates the access object from PDV, Admin and the data and template paths in
    ''' SeguridadControl, replacing SeguridadControl.Accesos. A constructor exception leaves the old
    ''' object in place.
    ''' </summary>
    Private Sub TIMER_CargarUsuarios_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_CargarUsuarios.Tick
        TIMER_CargarUsuarios.Enabled = False
        Try
            SeguridadControl.Accesos = New EvvaRia.EvvaRia.AccesoEBS("PDV", "Admin", SeguridadControl.RutaData, SeguridadControl.RutaDataTemplate)
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints a pre-sale slip for the current preorder instead of registering a sale. It uses the
    ''' same header, article lines, discount lines and totals as the sale job, with Preventa and
    ''' NumeroDePreventa in place of the ticket number. The total is taken from DtPreordenTemp final
    ''' prices, and there is no payment section. The text of PagarePreventa.txt and a signature line
    ''' are appended, and the slip is saved as Preventa followed by the number with .prv, then
    ''' printed.
    ''' </summary>
    Private Sub TIMER_AplicaPreorden_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_AplicaPreorden.Tick
        TIMER_AplicaPreorden.Enabled = False
        Try
            Dim TicketActual As Integer = 0
            Dim RegistroTicket As String = "", DescuentoTotal As String = "0"
            Dim DtPrecioAplicar As New DataTable, MontoTotalDeCompra As Double = 0
            Dim NumeroDePreventa As Integer = Val(EsperaValorId)
            DtPrecioAplicar = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
            If TicketActual = 0 Then
                RegistroTicket = RegistroTicket & CajaControlV10.EncabezadoTicket & vbNewLine & vbNewLine
                RegistroTicket = RegistroTicket & "Fecha: " & CajaControlV10.FechaSistema & "   Hora:" & Replace(TimeString(), "-", ":", , , CompareMethod.Binary) & vbNewLine
                If Val(UnidadNegocio) = 0 Or Val(Canal) = 0 Or Val(Sucursal) = 0 Then
                    RegistroTicket = RegistroTicket & "Negocio: " & 1 & "     Canal: " & 1 & "     Sucursal:" & 1 & vbNewLine
                Else
                    RegistroTicket = RegistroTicket & "Negocio: " & UnidadNegocio & "     Canal: " & Canal & "     Sucursal:" & Sucursal & vbNewLine
                End If
                If Val(Caja) = 0 Then
                    Caja = 1
                End If
                RegistroTicket = RegistroTicket & "Caja: " & Caja & "     Preventa: " & NumeroDePreventa & "     Orden:" & NumOrden & vbNewLine
                RegistroTicket = RegistroTicket & "Atendio: " & Trim(CajaV10.LABEL_Atiende.Text) & vbNewLine
                RegistroTicket = RegistroTicket & "Detalle:" & vbNewLine
                RegistroTicket = RegistroTicket & "****************************************" & vbNewLine

                ' Same layout as the sale DataSet, with PREVENTA in place of TICKET and no
                ' FORMAS_PAGO table.
                Dim DsTickets As New DataSet
                Dim DrTickets As DataRow
                Dim DrTicketsDetalle As DataRow
                Dim DrFacturas As DataRow

                Try
                    DsTickets.Tables.Add("PREVENTA")

                    DsTickets.Tables("PREVENTA").Columns.Add("LINEA_CONTEXT")
                    DsTickets.Tables("PREVENTA").Columns.Add("SERIE")
                    DsTickets.Tables("PREVENTA").Columns.Add("FOLIO")

                    'SUB_INVENTARIO
                    DsTickets.Tables("PREVENTA").Columns.Add("SUB_INVENTARIO")
                    DsTickets.Tables("PREVENTA").Columns.Add("CLAVE_VENDEDORA")
                    DsTickets.Tables("PREVENTA").Columns.Add("LOTE_FUENTE")
                    DsTickets.Tables("PREVENTA").Columns.Add("LIBRO_CONTABLE")
                    DsTickets.Tables("PREVENTA").Columns.Add("TIPO_LINEA")
                    DsTickets.Tables("PREVENTA").Columns.Add("TIPO_MONEDA")
                    DsTickets.Tables("PREVENTA").Columns.Add("TIPO_DOCUMENTO")
                    DsTickets.Tables("PREVENTA").Columns.Add("TERMINO_PAGO_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("CLIENTE_FACTURA_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("DIRECCION_FACTURA_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("CLIENTE_RECIBE_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("DIRECCION_RECIBE_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("FECHA_TICKET")
                    DsTickets.Tables("PREVENTA").Columns.Add("FECHA_FACTURA")
                    DsTickets.Tables("PREVENTA").Columns.Add("FECHA_CONTABLE")
                    DsTickets.Tables("PREVENTA").Columns.Add("VENDEDOR_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("ORGANIZACION_INV_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("ORGANIZACION_OU_ID")
                    DsTickets.Tables("PREVENTA").Columns.Add("TIPOTRANSACCION_SALIDA")
                    DsTickets.Tables("PREVENTA").Columns.Add("ORIGEN_TRANSACCION")
                    DsTickets.Tables("PREVENTA").Columns.Add("DISPOSITION_ID")

                    DsTickets.Tables.Add("FACTURA")
                    DsTickets.Tables("FACTURA").Columns.Add("RESPONSABILIDAD")
                    DsTickets.Tables("FACTURA").Columns.Add("CUSTOMER_TRX_ID")
                    DsTickets.Tables("FACTURA").Columns.Add("TRX_NUMBER")
                    DsTickets.Tables("FACTURA").Columns.Add("SERIE")
                    DsTickets.Tables("FACTURA").Columns.Add("FOLIO")
                    DsTickets.Tables("FACTURA").Columns.Add("PROCESO_IMPRESION")
                    DsTickets.Tables("FACTURA").Columns.Add("POR_ENVIAR")
                    DsTickets.Tables("FACTURA").Columns.Add("CON_ERROR")
                    DsTickets.Tables("FACTURA").Columns.Add("ENVIADA")

                    DrFacturas = DsTickets.Tables("FACTURA").NewRow
                    DrFacturas("CUSTOMER_TRX_ID") = 0
                    DrFacturas("TRX_NUMBER") = 0
                    DrFacturas("FOLIO") = 0
                    DrFacturas("PROCESO_IMPRESION") = "FALSE"
                    DrFacturas("POR_ENVIAR") = "FALSE"
                    DrFacturas("CON_ERROR") = "FALSE"
                    DrFacturas("ENVIADA") = "FALSE"
                    DsTickets.Tables("FACTURA").Rows.Add(DrFacturas)

                    DrTickets = DsTickets.Tables("PREVENTA").NewRow
                    'Agregar datos a insertar
                    DsTickets.Tables("PREVENTA").Rows.Add(DrTickets)
                    DsTickets.AcceptChanges()
                    DsTickets.Tables.Add("DETALLE")
                    DsTickets.Tables("DETALLE").Columns.Add("MOVIMIENTO_INVENTARIO_ID")
                    DsTickets.Tables("DETALLE").Columns.Add("ES_DESCUENTO")
                    DsTickets.Tables("DETALLE").Columns.Add("DESCUENTO")
                    DsTickets.Tables("DETALLE").Columns.Add("DESCRIPCION")
                    DsTickets.Tables("DETALLE").Columns.Add("MONTO")
                    DsTickets.Tables("DETALLE").Columns.Add("CANTIDAD")
                    DsTickets.Tables("DETALLE").Columns.Add("PRECIO")
                    DsTickets.Tables("DETALLE").Columns.Add("PRODUCTO_ID")
                    DsTickets.Tables("DETALLE").Columns.Add("ARTICULO_ID")
                    DsTickets.Tables("DETALLE").Columns.Add("UNIDAD_MEDIDA")
                    DsTickets.Tables("DETALLE").Columns.Add("LOTE_DESCUENTO")
                    DsTickets.Tables("DETALLE").Columns.Add("MONEDERO")
                    DsTickets.Tables("DETALLE").Columns.Add("CLAVE_MONEDERO")
                    DsTickets.Tables("DETALLE").Columns.Add("ESTATUS_MONEDERO")

                    DsTickets.Tables("DETALLE").Columns.Add("ESTATUS_INV")
                    DsTickets.Tables("DETALLE").Columns.Add("ERROR_INV")
                    DsTickets.Tables("DETALLE").Columns.Add("ESTATUS_INTER")
                    DsTickets.Tables("DETALLE").Columns.Add("ERROR_INTER")

                    DsTickets.AcceptChanges()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                ' MontoTotal is the amount of DtPreordenTemp at final price, printed as the
                ' total.
                Dim MontoTotal As Double = 0
                For index = 0 To DtPreordenTemp.Rows.Count - 1
                    MontoTotal = MontoTotal + (Val(Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL"))) * Val(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD"))))

                    RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("ARTICULO_ID")), 14, ImprimirControlV10.AlineacionText.Izquierda) & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD")), 4, ImprimirControlV10.AlineacionText.Izquierda) & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("UNIDAD")), 10, ImprimirControlV10.AlineacionText.Izquierda) & ImprimirControlV10.AjustaBloque("$ " & (Val(Trim(DtPreordenTemp.Rows(index).Item("PRECIO_NORMAL"))) * Val(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD")))), 12, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                    RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque(Trim(DtPreordenTemp.Rows(index).Item("DESCRIPCION")), 40, ImprimirControlV10.AlineacionText.Izquierda) & vbNewLine
                    Try
                        DrTicketsDetalle = DsTickets.Tables("DETALLE").NewRow

                        DrTicketsDetalle("MOVIMIENTO_INVENTARIO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("NUM"))
                        DrTicketsDetalle("ES_DESCUENTO") = False
                        DrTicketsDetalle("DESCUENTO") = 0
                        DrTicketsDetalle("DESCRIPCION") = Trim(DtPrecioAplicar.Rows(index).Item("DESCRIPCION"))
                        DrTicketsDetalle("MONTO") = Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))) * Val(Trim(DtPrecioAplicar.Rows(index).Item("CANTIDAD")))
                        DrTicketsDetalle("CANTIDAD") = Trim(DtPrecioAplicar.Rows(index).Item("CANTIDAD"))
                        DrTicketsDetalle("PRECIO") = Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))
                        DrTicketsDetalle("PRODUCTO_ID") = DBNull.Value
                        DrTicketsDetalle("ARTICULO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("ARTICULO_ID"))
                        DrTicketsDetalle("UNIDAD_MEDIDA") = DBNull.Value
                        DrTicketsDetalle("LOTE_DESCUENTO") = Trim(DtPrecioAplicar.Rows(index).Item("LOCALIZADOR"))
                        DrTicketsDetalle("MONEDERO") = "0"
                        DrTicketsDetalle("CLAVE_MONEDERO") = "0"
                        DrTicketsDetalle("ESTATUS_MONEDERO") = "FALSE"
                        DrTicketsDetalle("ESTATUS_INV") = "FALSE"
                        DrTicketsDetalle("ERROR_INV") = "FALSE"
                        DrTicketsDetalle("ESTATUS_INTER") = "FALSE"
                        DrTicketsDetalle("ERROR_INTER") = "FALSE"

                        DsTickets.Tables("DETALLE").Rows.Add(DrTicketsDetalle)
                        DsTickets.Tables("DETALLE").AcceptChanges()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    If CDbl(Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL"))) <> CDbl(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))) Then
                        RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque("Descuento $ -" & ContableControlV10.RedondearDecimales(Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")) - Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL"))) * Val(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD"))), 2), 40, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                        Try
                            DrTicketsDetalle = DsTickets.Tables("DETALLE").NewRow

                            DrTicketsDetalle("MOVIMIENTO_INVENTARIO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("NUM"))
                            DrTicketsDetalle("ES_DESCUENTO") = True
                            DrTicketsDetalle("DESCUENTO") = ContableControlV10.RedondearDecimales(100 - ((Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_FINAL"))) * 100) / Val(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")))), 2)
                            DrTicketsDetalle("DESCRIPCION") = "DESCUENTO"
                            DrTicketsDetalle("MONTO") = CDbl(ContableControlV10.RedondearDecimales(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")) - Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL")), 2)) * Val(Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD"))) * -1
                            DrTicketsDetalle("CANTIDAD") = Trim(DtPreordenTemp.Rows(index).Item("CANTIDAD")) * -1
                            DrTicketsDetalle("PRECIO") = CDbl(ContableControlV10.RedondearDecimales(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL")) - Trim(DtPreordenTemp.Rows(index).Item("PRECIO_FINAL")), 2))
                            DrTicketsDetalle("PRODUCTO_ID") = DBNull.Value
                            DrTicketsDetalle("ARTICULO_ID") = Trim(DtPrecioAplicar.Rows(index).Item("ARTICULO_ID"))
                            DrTicketsDetalle("UNIDAD_MEDIDA") = DBNull.Value
                            DrTicketsDetalle("LOTE_DESCUENTO") = Trim(DtPrecioAplicar.Rows(index).Item("LOCALIZADOR"))
                            DrTicketsDetalle("ESTATUS_INV") = "FALSE"
                            DrTicketsDetalle("ERROR_INV") = "FALSE"
                            DrTicketsDetalle("ESTATUS_INTER") = "FALSE"
                            DrTicketsDetalle("ERROR_INTER") = "FALSE"

                            DsTickets.Tables("DETALLE").Rows.Add(DrTicketsDetalle)
                            DsTickets.Tables("DETALLE").AcceptChanges()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                    DescuentoTotal = DescuentoTotal + (CDbl(Trim(DtPrecioAplicar.Rows(index).Item("PRECIO_NORMAL"))) * Val(Trim(DtPrecioAplicar.Rows(index).Item("CANTIDAD"))))

                Next

                ' The discount is the gross amount at normal price minus MontoTotal: a gross of
                ' 200 and a MontoTotal of 160 give 40.
                DescuentoTotal = DescuentoTotal - MontoTotal
                DescuentoTotal = ContableControlV10.RedondearDecimales(DescuentoTotal, 2)
                RegistroTicket = RegistroTicket & ImprimirControlV10.AjustaBloque("Total=$" & ContableControlV10.RedondearDecimales(MontoTotal, 2), 40, ImprimirControlV10.AlineacionText.Derecha) & vbNewLine
                If DescuentoTotal <> 0 Then
                    RegistroTicket = RegistroTicket & "Descuento Total=$" & DescuentoTotal & " (Incluido)" & vbNewLine
                End If
                RegistroTicket = RegistroTicket & "****************************************" & vbNewLine

                ' PagarePreventa.txt is read on each print, so a change to that file appears on
                ' the next slip.
                RegistroTicket = RegistroTicket & ArchivosControl.AbrirFileTxt(Application.StartupPath & "\PagarePreventa.txt") & vbNewLine
                RegistroTicket = RegistroTicket & vbNewLine & vbNewLine & vbNewLine
                RegistroTicket = RegistroTicket & "        _________________________       " & vbNewLine
                RegistroTicket = RegistroTicket & "             Nombre y Firma" & vbNewLine
                RegistroTicket = RegistroTicket & vbNewLine & PieDeTicket
                ' Preventas is created here on first use, unlike Tickets, which the startup job
                ' creates.
                If IO.Directory.Exists(Application.StartupPath & "\Preventas") = False Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\Preventas")
                End If
                ' The file name uses NumeroDePreventa, so a later slip with the same number is
                ' written to the same path.
                ArchivosControl.CreaArchivo(Application.StartupPath & "\Preventas\Preventa" & NumeroDePreventa & ".prv", RegistroTicket, False)
                ' The number of copies comes from CopiasPreventaTicket.txt through Val, so an
                ' empty or non-numeric file gives 0 copies and nothing prints. This local variable
                ' hides the CopiasTicket used by the sale job, and the mini-printer calls are used
                ' whatever Printer is set to.
                Dim CopiasTicket As Integer = Val(ArchivosControl.AbrirFileTxt(Application.StartupPath & "\CopiasPreventaTicket.txt"))
                For CopiasImpTicket = 1 To CopiasTicket
                    MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(RegistroTicket, RutaPrinter, "EPSON")
                    MiniPrinterControlV10.CortarPapelMiniPrinterV10(RutaPrinter, "EPSON")
                Next
                Me.Close()
            Else
                MsgBox("Error al Imprimir la PreVenta", MsgBoxStyle.Critical)
            End If
            EsperaTimerProceso = True
        Catch ex As Exception
            MsgBox(ex.Message)
            EsperaTimerError = True
            EsperaTimerParametro = ex.Message
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Starts the update through EvvaRia.VersionEBS with an address ending in
    ''' Application.ProductName, the product name and Actualizador. There is no Try here, so an
    ''' exception from ActualizaSistema leaves the Tick handler before the flag is set or the form
    ''' closes.
    ''' </summary>
    Private Sub TIMER_ActualizaSistema_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_ActualizaSistema.Tick
        TIMER_ActualizaSistema.Enabled = False
        Dim ActualizadorEBS As EvvaRia.VersionEBS
        ActualizadorEBS = New EvvaRia.VersionEBS

        ActualizadorEBS.ActualizaSistema("https://www.updates.example/update/" & Application.ProductName, Application.ProductName, "Actualizador")
        EsperaTimerProceso = True
        Me.Close()
    End Sub

End Class
