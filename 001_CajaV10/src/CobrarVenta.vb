' Runs the checkout dialog that collects payment for a sale and then commits it. Cash and card
' buttons and keys set up the shared FormaPago dialog, show it modally, and copy the amount it
' received into TotalPagado. ActualizaTotalesDetalle then works out the remaining balance and
' refreshes the labels, and the grid is bound to the dialog's payment detail table. When the
' amount paid reaches the sale total, AplicarVenta checks the balance, opens both database
' connections, runs the wait dialog, and clears the shared totals and any loaded pre-sale. It then
' resets the main cash screen and closes the form, with TIMER_Cerrar as a fallback way to close.
Imports EvvaRia.Contable
Imports EvvaRia.DataBase
Imports EvvaRia.Control
Imports EvvaRia.Forms

Public Class CobrarVenta

    ''' <summary>
    ''' Maps keys to actions: Escape closes, Enter and F4 both commit the sale, F5 starts a cash
    ''' payment, F6 a card payment and F7 the other-payments menu. F8 is matched but does nothing,
    ''' and any other key is ignored.
    ''' </summary>
    Private Sub FuncionesEspeciales(e As KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Escape '27
                Me.Close()
            Case Keys.Enter '13
                AplicarVenta()
            Case Keys.F4 '115
                AplicarVenta()
            Case Keys.F5 '116
                PagoEnEfectivo()
            Case Keys.F6 '117
                PagoConTarjeta()
            Case Keys.F7 '118
                OtraForma()
            Case Keys.F8   '119

        End Select
    End Sub

    ''' <summary>
    ''' True only when the grid holds exactly one payment row and that row's FORMA_PAGO is
    ''' "EFECTIVO". Two cash rows, or cash mixed with a card, give False.
    ''' </summary>
    Function PagadoSoloEfectivo() As Boolean
        If (DATAGRID_FormasPago.RowCount = 1) Then
            If (DATAGRID_FormasPago.Rows(0).Cells("FORMA_PAGO").Value = "EFECTIVO") Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' The sale is committed only when the remaining balance (TotalPagar) is zero or below. For
    ''' example, a sale of 100 with 100 paid leaves 0 and is committed.
    ''' </summary>
    Sub AplicarVenta()
        Dim ReciboTotalPagado, ReciboTotalPagar As String
        Dim MsgResultado As MsgBoxResult
        Dim ex As Exception
        ReciboTotalPagado = LABEL_TotalPagado.Text
        ReciboTotalPagar = LABEL_TotalPagar.Text
        If Val(TotalPagar) <= 0 Then

            ' Paying more than the sale is allowed only as change on a single cash payment. For a
            ' sale of 100, 120 in one EFECTIVO row goes through, but 120 that includes a card row
            ' stops here and the form stays open.
            If (Val(ReciboTotalPagado) > Val(TotalVenta)) And Not PagadoSoloEfectivo() Then
                MsgBox("El monto capturado es mayor al Total a pagar. Si se ha cobrado al cliente un monto equivocado, debe cancelar el movimiento. y volver a cobrar el monto. Si tiene dudas, le recomendamos llamar a sistemas.", MsgBoxStyle.Exclamation)
                Exit Sub

            End If
            ' Both connections are opened before the wait dialog and closed only after the reset,
            ' so every step in between runs with both open.
            DataBaseControl.AC_PDV.AbrirConexion(DataBaseControl.ConexionAccessPDV)

            DataBaseControl.AC_CTG.AbrirConexion(DataBaseControl.ConexionAccessCTG)
            ' ExeTimer is set before ShowDialog so the wait dialog knows which job to run.
            ' ShowDialog blocks until that dialog closes.
            EsperaVenta.ExeTimer = "VENTA"
            EsperaVenta.ShowDialog()
            TotalPagar = 0
            TotalPagado = 0
            TotalVenta = 0
            ' Setting the default instance to Nothing drops the payment dialog and its detail
            ' table, so the next sale gets a new dialog with no rows.
            My.Forms.FormaPago = Nothing
            ' A nonzero DatosPreventa means the sale came from a stored pre-sale. Its
            ' PREVENTA_CONTROL row and its XML file, named by the id under RutaPreventa, are both
            ' removed. A failure in either only shows a message, and the rest of the commit still
            ' runs.
            If (CajaV10.DatosPreventa <> 0) Then
                If Not DataBaseControl.AC_PDV.DeleteInTabla(DataBaseControl.ConexionAccessPDV, "PREVENTA_CONTROL", "PREVENTA_ID", "INT", CajaV10.DatosPreventa, 0) Then
                    MsgBox("Error al Borrar la Venta Cargada", MsgBoxStyle.Critical)
                End If
                Try
                    Kill(RutaPreventa & CajaV10.DatosPreventa & ".xml")

                Catch ex
                    MsgBox("Error al Eliminar el Archivo cargado de la Venta", MsgBoxStyle.Critical)

                End Try
            End If
            ' The main cash screen is reset while the connections are still open, and they are
            ' closed only after that.
            CajaV10.ReiniciaCajaV10()

            DataBaseControl.AC_PDV.CerrarConexion()
            DataBaseControl.AC_CTG.CerrarConexion()
            ' The timer is enabled before Close so that Cerrar tries again on the next tick if the
            ' form has not closed.
            TIMER_Cerrar.Enabled = True
            Me.Close()
        Else
            ' The balance is still positive here. Answering Yes keeps the form open so more
            ' payments can be captured. Any other answer shows a refusal and closes the form
            ' without committing the sale.
            MsgResultado = MsgBox("La cantidad Capturada es menor al total de la compra. ¿Desea Cancelar?", MsgBoxStyle.YesNo)
            If MsgResultado = MsgBoxResult.Yes Then
                Exit Sub
            End If

            MsgBox("No puede realizar la venta", MsgBoxStyle.Exclamation)
            TIMER_Cerrar.Enabled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Balance = sale − paid. For example, a sale of 250 with 100 paid gives 150. All four labels
    ''' show values rounded to two decimals. The deposit labels are hidden when the deposit rounds
    ''' to "0.00" and are not shown again here.
    ''' </summary>
    Sub ActualizaTotalesDetalle()
        TotalPagar = Val(TotalVenta) - Val(TotalPagado)
        LABEL_TotalPagar.Text = RedondearDecimales(TotalPagar, 2)
        LABEL_TotalPagado.Text = RedondearDecimales(TotalPagado, 2)
        LABEL_TotalVenta.Text = RedondearDecimales(TotalVenta, 2)
        LABEL_TotalAbonado.Text = RedondearDecimales(TotalAbonado, 2)
        If LABEL_TotalAbonado.Text = "0.00" Then
            LABEL_AbonadoTitulo.Visible = False
            LABEL_TotalAbonado.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets up the shared payment dialog for cash. The account comes from CuentasFormasPago, with
    ''' index 1 as the account and index 0 as its name. Every optional field is hidden and none is
    ''' mandatory. CambioEnable is True, so an amount above the total is treated as change.
    ''' </summary>
    Private Sub PagoEnEfectivo()

        FormaPago.TotalVentaFormaPago = TotalVenta
        FormaPago.TotalRecibidoFormaPago = TotalPagado
        FormaPago.IconAplicar = Application.StartupPath & "\Crystal_Clear_action_apply.png"
        FormaPago.IconCancelar = Application.StartupPath & "\Crystal_Clear_app_desktop_enhancements.png"
        FormaPago.IconFormaPago = Application.StartupPath & "\dinero1.png"

        FormaPago.Cuenta = ELLEZA.CuentasFormasPago("EFECTIVO", 1)
        FormaPago.NombreCuenta = ELLEZA.CuentasFormasPago("EFECTIVO", 0)
        FormaPago.Nombre = "EFECTIVO"
        FormaPago.Moneda = "PESOS"
        FormaPago.TipoCambio = "1"
        FormaPago.ConexionExterna = False
        FormaPago.LimitarMonto = False
        FormaPago.Descuento = False
        FormaPago.MonedaReadOnly = True
        FormaPago.TipoCambioReadOnly = True
        FormaPago.DescripcionReadOnly = True
        FormaPago.BancoReadOnly = True
        FormaPago.NumeroReadOnly = True
        FormaPago.ClaveClienteReadOnly = True
        FormaPago.ClienteReadOnly = True
        FormaPago.AutorizacionReadOnly = False
        FormaPago.MontoReadOnly = True
        FormaPago.ReferenciaReadOnly = True
        FormaPago.ClaveOperadorReadOnly = True
        FormaPago.PromocionReadOnly = True
        FormaPago.DescuentoReadOnly = True
        FormaPago.MonedaVisible = False
        FormaPago.TipoCambioVisible = False
        FormaPago.DescripcionVisible = False
        FormaPago.BancoVisible = False
        FormaPago.NumeroVisible = False
        FormaPago.ClaveClienteVisible = False
        FormaPago.ClienteVisible = False
        FormaPago.AutorizacionVisible = False
        FormaPago.MontoVisible = False
        FormaPago.ReferenciaVisible = False
        FormaPago.ClaveOperadorVisible = False
        FormaPago.PromocionVisible = False
        FormaPago.CuentaVisible = False
        FormaPago.NombreCuentaVisible = False
        FormaPago.DescuentoVisible = False
        FormaPago.MonedaObligatorio = False
        FormaPago.MontoObligatorio = False
        FormaPago.TipoCambioObligatorio = False
        FormaPago.DescripcionObligatorio = False
        FormaPago.BancoObligatorio = False
        FormaPago.NumeroObligatorio = False
        FormaPago.ClaveClienteObligatorio = False
        FormaPago.ClienteObligatorio = False
        FormaPago.AutorizacionObligatorio = False
        FormaPago.ReferenciaObligatorio = False
        FormaPago.ClaveOperadorObligatorio = False
        FormaPago.PromocionObligatorio = False
        FormaPago.CambioEnable = True
        FormaPago.MsgIfCambio = "El monto capturado es mayor al Total a pagar. Si se ha cobrado al cliente un monto equivocado, debe cancelar el movimiento tanto en la terminal como en el sistema y volver a cobrar el monto. Si tiene dudas, le recomendamos llamar a sistemas."
        ' The dialog is modal, so it returns only after it closes. Its TotalRecibidoFormaPago, set
        ' above to the amount already paid, comes back as the new total paid.
        FormaPago.ShowDialog()
        TotalPagado = FormaPago.TotalRecibidoFormaPago
        TotalPagado = RedondearDecimales(TotalPagado, 2)
        ActualizaTotalesDetalle()
        DATAGRID_FormasPago.DataSource = FormaPago.DtFormasPagoDetalle

        ' Errors from the column settings are ignored, for example when the bound table does not
        ' have these columns.
        Try
            DATAGRID_FormasPago.Columns("MONEDA").Visible = False
            DATAGRID_FormasPago.Columns("TIPO_CAMBIO").Visible = False
            DATAGRID_FormasPago.Columns("FORMA_PAGO").Width = 250
            DATAGRID_FormasPago.Columns("MONTO").Width = 100
        Catch ex As Exception

        End Try

        ' Once the amount paid covers the sale, the commit starts at once, with no extra key
        ' press.
        If CDbl(TotalPagado) >= CDbl(TotalVenta) Then
            AplicarVenta()
        End If
    End Sub
    ''' <summary>
    ''' Sets up the same dialog for card payments against the TERMINAL account. Only the
    ''' authorization field is visible, and authorization, currency, amount and exchange rate are
    ''' mandatory. CambioEnable is False, so no change is given on a card.
    ''' </summary>
    Private Sub PagoConTarjeta()
        FormaPago.TotalVentaFormaPago = TotalVenta
        FormaPago.TotalRecibidoFormaPago = TotalPagado
        FormaPago.IconAplicar = Application.StartupPath & "\Crystal_Clear_action_apply.png"
        FormaPago.IconCancelar = Application.StartupPath & "\Crystal_Clear_app_desktop_enhancements.png"
        FormaPago.IconFormaPago = Application.StartupPath & "\consejo-para-controlar-tu-gasto-en-compras_12.png_1253964887.jpg"
        FormaPago.IconConexionExterna = Application.StartupPath & "\Crystal_Clear_app_Internet_Connection_Tools.png"

        FormaPago.Cuenta = "TERMINAL"
        FormaPago.NombreCuenta = "TERMINAL"
        FormaPago.Nombre = "TARJETA"
        FormaPago.Moneda = "PESOS"
        FormaPago.TipoCambio = "1"
        FormaPago.ConexionExterna = False
        FormaPago.ConexionExeApli = ""
        FormaPago.ConexionFileRecibe = ""
        FormaPago.MontoTope = "0"
        FormaPago.LimitarMonto = False
        FormaPago.Descuento = False
        FormaPago.MonedaReadOnly = True
        FormaPago.TipoCambioReadOnly = True
        FormaPago.DescripcionReadOnly = False
        FormaPago.BancoReadOnly = False
        FormaPago.NumeroReadOnly = False
        FormaPago.ClaveClienteReadOnly = False
        FormaPago.ClienteReadOnly = False
        FormaPago.AutorizacionReadOnly = False
        FormaPago.MontoReadOnly = True
        FormaPago.ReferenciaReadOnly = False
        FormaPago.ClaveOperadorReadOnly = False
        FormaPago.PromocionReadOnly = False
        FormaPago.DescuentoReadOnly = True
        FormaPago.MonedaVisible = False
        FormaPago.TipoCambioVisible = False
        FormaPago.DescripcionVisible = False
        FormaPago.BancoVisible = False
        FormaPago.NumeroVisible = False
        FormaPago.ClaveClienteVisible = False
        FormaPago.ClienteVisible = False
        FormaPago.AutorizacionVisible = True
        FormaPago.MontoVisible = False
        FormaPago.ReferenciaVisible = False
        FormaPago.ClaveOperadorVisible = False
        FormaPago.PromocionVisible = False
        FormaPago.CuentaVisible = False
        FormaPago.NombreCuentaVisible = False
        FormaPago.DescuentoVisible = False
        FormaPago.MonedaObligatorio = True
        FormaPago.MontoObligatorio = True
        FormaPago.TipoCambioObligatorio = True
        FormaPago.DescripcionObligatorio = False
        FormaPago.BancoObligatorio = False
        FormaPago.NumeroObligatorio = False
        FormaPago.ClaveClienteObligatorio = False
        FormaPago.ClienteObligatorio = False
        FormaPago.AutorizacionObligatorio = True
        FormaPago.ReferenciaObligatorio = False
        FormaPago.ClaveOperadorObligatorio = False
        FormaPago.PromocionObligatorio = False
        FormaPago.CambioEnable = False
        FormaPago.MsgIfCambio = "El monto capturado es mayor al Total a pagar. Si se ha cobrado al cliente un monto equivocado, debe cancelar el movimiento tanto en la terminal como en el sistema y volver a cobrar el monto. Si tiene dudas, le recomendamos llamar a sistemas."
        FormaPago.ShowDialog()
        TotalPagado = FormaPago.TotalRecibidoFormaPago
        TotalPagado = RedondearDecimales(TotalPagado, 2)
        ActualizaTotalesDetalle()
        DATAGRID_FormasPago.DataSource = FormaPago.DtFormasPagoDetalle

        Try
            DATAGRID_FormasPago.Columns("MONEDA").Visible = False
            DATAGRID_FormasPago.Columns("TIPO_CAMBIO").Visible = False
            DATAGRID_FormasPago.Columns("FORMA_PAGO").Width = 250
            DATAGRID_FormasPago.Columns("MONTO").Width = 100
        Catch ex As Exception

        End Try

        ' As with cash, the commit starts at once when the card payment brings the total paid up
        ' to the sale total.
        If CDbl(TotalPagado) >= CDbl(TotalVenta) Then
            AplicarVenta()
        End If

    End Sub

    ''' <summary>
    ''' Shows the other-payments menu modally. The totals and the grid are not refreshed here
    ''' afterwards.
    ''' </summary>
    Private Sub OtraForma()
        MenuOtrasFormasPago.ShowDialog()
    End Sub

    Private Sub Escapar()
    End Sub

    Private Sub FRAME_PagoEfectivo_Click(sender As System.Object, e As System.EventArgs) Handles FRAME_PagoEfectivo.Click
        PagoEnEfectivo()
    End Sub

    Private Sub PICTURE_PagoTarjeta_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_PagoTarjeta.Click
        PagoConTarjeta()
    End Sub

    Private Sub PICTURE_Efectivo_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Efectivo.Click
        PagoEnEfectivo()
    End Sub

    Private Sub PICTURE_ManoCobra_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_ManoCobra.Click
        PagoEnEfectivo()
    End Sub

    Private Sub FRAME_PagoTarjeta_Click(sender As System.Object, e As System.EventArgs) Handles FRAME_PagoTarjeta.Click
        PagoConTarjeta()
    End Sub

    Private Sub FRAME_OtraForma_Click(sender As System.Object, e As System.EventArgs) Handles FRAME_OtraForma.Click
        OtraForma()
    End Sub

    Private Sub PICTURE_BuscarOtraForma_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_BuscarOtraForma.Click
        OtraForma()
    End Sub

    Private Sub PICTURE_Escapar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Escapar.Click
        Me.Close()
    End Sub

    Private Sub CobrarVenta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FuncionesEspeciales(e)
    End Sub

    ''' <summary>
    ''' The labels are filled from the shared totals as soon as the form loads.
    ''' </summary>
    Private Sub CobrarVenta_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ActualizaTotalesDetalle()
    End Sub

    ''' <summary>
    ''' If Close throws, the timer is enabled again so the close is retried on a later tick.
    ''' </summary>
    Public Sub Cerrar()
        Try
            Me.Close()
        Catch ex As Exception
            TIMER_Cerrar.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' The timer disables itself before calling Cerrar, so each time it is enabled it makes only
    ''' one close attempt.
    ''' </summary>
    Private Sub TIMER_Cerrar_Tick(sender As System.Object, e As System.EventArgs) Handles TIMER_Cerrar.Tick
        TIMER_Cerrar.Enabled = False
        Cerrar()
    End Sub

    Private Sub PICTURE_Aplicar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Aplicar.Click
        AplicarVenta()
    End Sub

    Private Sub DATAGRID_FormasPago_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DATAGRID_FormasPago.CellContentClick

    End Sub


    ''' <summary>
    ''' Forwards keys from the grid so the shortcuts still work while the grid has focus.
    ''' </summary>
    Private Sub DATAGRID_FormasPago_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DATAGRID_FormasPago.KeyDown
        FuncionesEspeciales(e)
    End Sub
End Class
