''' <summary>
''' Runs a cash-register close-out: the cashier types coin and bill counts plus document amounts,
''' and the form compares them with the totals the system reports, then builds, saves, prints and
''' records a close-out report. Every input box sends its keys to KeyDownPress, where Enter (or the
''' apply picture) starts AplicaCorte and Escape closes the form. Every text change reruns
''' CalcularTodo, which refreshes the three total labels from CalcularTotalEnEfectivo and
''' CalcularTotalEnDocumentos. AplicaCorte reads those labels back as numbers, so it depends on
''' CalcularTodo having filled them with numeric text. Saving writes a .crt file under Cortes,
''' prints it, inserts the cut, links enabled tickets to it, updates enabled return types and can
''' reset the register to zero with a deposit slip.
''' </summary>
Public Class CorteCaja
    
    ''' <summary>
    ''' Shared KeyDown handler for all sixteen input boxes. Escape closes the form and Enter runs
    ''' the whole close-out, so a stray Enter in any box starts AplicaCorte. Every other key leaves
    ''' the box to handle it normally.
    ''' </summary>
    Public Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim key As Integer = e.KeyValue
        If key = Keys.Escape Then
            Me.Close()
            Exit Sub
        ElseIf key = Keys.Enter Then
            AplicaCorte()
            Exit Sub
        ElseIf key = Keys.F2 Then
            Exit Sub
        ElseIf key = Keys.F3 Then
            Exit Sub
        ElseIf key = Keys.F4 Then
            Exit Sub
        ElseIf key = Keys.F5 Then
            Exit Sub
        ElseIf key = Keys.F6 Then
            Exit Sub
        ElseIf key = Keys.F7 Then
            Exit Sub
        ElseIf key = Keys.F8 Then
            Exit Sub
        ElseIf key = Keys.F9 Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Empties every count and document box. Each box that held text raises TextChanged, so
    ''' CalcularTodo recomputes the labels as each one clears.
    ''' </summary>
    Private Sub LimpiarTextbox()
        TEXTBOX_1000pesos.Clear()
        TEXTBOX_100pesos.Clear()
        TEXTBOX_10centavos.Clear()
        TEXTBOX_10pesos.Clear()
        TEXTBOX_1pesos.Clear()
        TEXTBOX_200pesos.Clear()
        TEXTBOX_20centavos.Clear()
        TEXTBOX_20pesos.Clear()
        TEXTBOX_2pesos.Clear()
        TEXTBOX_500pesos.Clear()
        TEXTBOX_50centavos.Clear()
        TEXTBOX_50pesos.Clear()
        TEXTBOX_5centavos.Clear()
        TEXTBOX_OtrosDocumentos.Clear()
        TEXTBOX_5pesos.Clear()
        TEXTBOX_TotalEnDocumentos.Clear()
    End Sub

    Private Sub CorteCaja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The drawer opens when the form loads if the configuration asks for it.
        If CajaControlV10.AbrirCajon Then
            MiniPrinterControlV10.AbrirCajonMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
        End If
        ' Hides PICTURE_Corte on the Herramientas form; nothing in this class makes it visible
        ' again.
        Herramientas.PICTURE_Corte.Visible = False
        ' Runs after the drawer step, so the form starts with empty inputs; labels are recomputed
        ' only for boxes that had text.
        LimpiarTextbox()
    End Sub

    ''' <summary>
    ''' Each box pairs a KeyDown handler that forwards to KeyDownPress with a TextChanged handler
    ''' that calls CalcularTodo, so totals follow every keystroke.
    ''' </summary>
    Private Sub TEXTBOX_5centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_5centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_5centavos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_5centavos.TextChanged
        CalcularTodo()
    End Sub

    ''' <summary>
    ''' Refreshes the grand total, document and cash labels. Each helper runs twice per call: once
    ''' for the sum, once for its own label. If the document text can't be parsed, the exception is
    ''' raised on the first line, before any label is assigned, so all three labels keep their
    ''' previous values and only a message box appears.
    ''' </summary>
    Private Sub CalcularTodo()
        Try
            LABEL_TotalenCaja.Text = Val(CalcularTotalEnEfectivo) + Val(CalcularTotalEnDocumentos)
            LABEL_TotalEnDocumentos.Text = CalcularTotalEnDocumentos()
            LABEL_TotalEnEfectivo.Text = CalcularTotalEnEfectivo()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sums count × face value over the fourteen denominations. Val returns 0 for an empty box and
    ''' reads only a leading number, so "2a" counts as 2. Example: 3 in the 5-centavo box and 2 in
    ''' the 200-peso box give 0.15 + 400 = 400.15.
    ''' </summary>
    Private Function CalcularTotalEnEfectivo()
        'variable para guardar la sumatoria  
        Dim Total As Double = 0
        Total += (Val(TEXTBOX_5centavos.Text) * 0.05)
        Total += (Val(TEXTBOX_10centavos.Text) * 0.1)
        Total += (Val(TEXTBOX_20centavos.Text) * 0.2)
        Total += (Val(TEXTBOX_50centavos.Text) * 0.5)
        Total += (Val(TEXTBOX_1pesos.Text) * 1)
        Total += (Val(TEXTBOX_2pesos.Text) * 2)
        Total += (Val(TEXTBOX_5pesos.Text) * 5)
        Total += (Val(TEXTBOX_10pesos.Text) * 10)
        Total += (Val(TEXTBOX_20pesos.Text) * 20)
        Total += (Val(TEXTBOX_50pesos.Text) * 50)
        Total += (Val(TEXTBOX_100pesos.Text) * 100)
        Total += (Val(TEXTBOX_200pesos.Text) * 200)
        Total += (Val(TEXTBOX_500pesos.Text) * 500)
        Total += (Val(TEXTBOX_1000pesos.Text) * 1000)
        Return Total
    End Function

    ''' <summary>
    ''' Adds the two document amounts. Empty boxes are skipped, but any other non-numeric text makes
    ''' CType throw, unlike the lenient Val used for the cash boxes; CalcularTodo catches that and
    ''' shows the message.
    ''' </summary>
    Private Function CalcularTotalEnDocumentos()
        Dim Total As Double = 0
        If Not TEXTBOX_TotalEnDocumentos.Text = "" Then
            Total += CType(TEXTBOX_TotalEnDocumentos.Text, Double)
        End If
        If Not TEXTBOX_OtrosDocumentos.Text = "" Then
            Total += CType(TEXTBOX_OtrosDocumentos.Text, Double)
        End If
        Return Total
    End Function

    Private Sub TEXTBOX_10centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_10centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_10centavos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_10centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_20centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_20centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_20centavos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_20centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_50centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_50centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_50centavos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_50centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_1pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_1pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_1pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_1pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_2pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_2pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_2pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_2pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_5pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_5pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_5pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_5pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_10pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_10pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_10pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_10pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_20pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_20pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_20pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_20pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_50pesos_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles TEXTBOX_50pesos.Invalidated
    End Sub

    Private Sub TEXTBOX_50pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_50pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_50pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_50pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_100pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_100pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_100pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_100pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_200pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_200pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_200pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_200pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_500pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_500pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_500pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_500pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_1000pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_1000pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_1000pesos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_1000pesos.TextChanged
        CalcularTodo()
    End Sub

    ''' <summary>
    ''' The document-total box uses the same KeyDown and TextChanged pairing as the coin and bill
    ''' boxes.
    ''' </summary>
    Private Sub TEXTBOX_TotalEnDocumentos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_TotalEnDocumentos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_TotalEnDocumentos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_TotalEnDocumentos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_OtrosDocumentos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_OtrosDocumentos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_OtrosDocumentos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_OtrosDocumentos.TextChanged
        CalcularTodo()
    End Sub

    ''' <summary>
    ''' Compares the counted amounts with system totals, shows the result, builds the report and,
    ''' only if the user chooses to save, files, prints and records the cut. The checks and the
    ''' report read the label text, not the boxes, so they use the amounts as CalcularTodo last
    ''' computed them.
    ''' </summary>
    Sub AplicaCorte()
        Try
            Dim TotalEnVentas As Double = CajaControlV10.TotalVentasCorte
            Dim TotalDeEfectivoEnCaja As Double = CajaControlV10.TotalCajaCorte(CajaControlV10.Caja)
            Dim TotalEnEfectivo As Double = CajaControlV10.TotalEfectivoCorte
            ' Expected grand total before returns: sales plus fund. Example: sales 1000, fund 500,
            ' cash sales 600, cash returns 50 give 1500 here. The checks below expect 1450
            ' overall, 1050 in cash and 400 in documents.
            Dim TotalEnCaja As Double = TotalEnVentas + TotalDeEfectivoEnCaja
            Dim Reporte As String = ""
            Dim CajaString As String = ""
            ' Return totals are fetched by index 0, 1 and 2. Only the index-1 amount enters the
            ' balance checks and the cash figures; the index-2 amount is only printed.
            Dim TotalDevolucionSaldoTiempoAire As Double = CajaControlV10.TotalDevolucionesCorte(0)
            Dim TotalDevolucionEfectivo As Double = CajaControlV10.TotalDevolucionesCorte(1)
            Dim TotalDevolucionSaldoElectronico As Double = CajaControlV10.TotalDevolucionesCorte(2)
            Dim SubTotal As String = ""

            ' The three checks nest, so cash is compared only when the grand total matches, and
            ' documents only when cash matches too. The amounts are compared at cents, as the report
            ' prints them, on Doubles parsed back from the label text. Whatever the result, only a
            ' message is shown and the report is still built.
            If Math.Round(CType(LABEL_TotalenCaja.Text, Double), 2) = Math.Round(TotalEnCaja - TotalDevolucionEfectivo, 2) Then
                ' Expected cash = cash sales + fund − cash returns; with the example, 600 + 500 −
                ' 50 = 1050.
                If (Math.Round(TotalEnEfectivo + TotalDeEfectivoEnCaja - TotalDevolucionEfectivo, 2) = Math.Round(CType(LABEL_TotalEnEfectivo.Text, Double), 2)) Then
                    ' Expected documents are the non-cash part of sales; with the example, 1000 −
                    ' 600 = 400.
                    If Math.Round(CType(LABEL_TotalEnDocumentos.Text, Double), 2) = Math.Round(TotalEnVentas - TotalEnEfectivo, 2) Then
                        MsgBox("Cuadre Perfecto. Retire todo el efectivo para que la caja quede en $ 0.00", MsgBoxStyle.Information)
                    Else
                        ' The shown difference is expected minus counted. A positive value means
                        ' fewer documents were entered than the system reports.
                        MsgBox("Existen Diferencias. El total de la venta es correcto. Sin embargo la cantidad en documentos capturado no coincide con la cantidad reportada en Sistema (Diferencia=" & (TotalEnVentas - TotalEnEfectivo - CType(LABEL_TotalEnDocumentos.Text, Double)) & "). Le recomendamos verificar la informacion.", MsgBoxStyle.Exclamation)
                    End If

                Else
                    ' Also expected minus counted, here for cash. The value is not rounded, so it
                    ' may show long decimals.
                    MsgBox("Existen Diferencias. El total de la venta es correcto. Sin embargo la cantidad en Efectivo capturado no coincide con la cantidad reportada en Sistema (Diferencia=" & (TotalEnEfectivo + TotalDeEfectivoEnCaja - TotalDevolucionEfectivo - CType(LABEL_TotalEnEfectivo.Text, Double)) & "). Le recomendamos verificar la informacion.", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("Existen Diferencias en el Total de la Venta")
            End If

            ' The header text is read from a file next to the executable and starts the report;
            ' the cut's time follows, with any dashes in TimeString turned into colons.
            Reporte = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\EncabezadoTicket.txt") & vbNewLine & vbNewLine
            Reporte &= "Corte al " & CajaControlV10.FechaSistema & " a las " & Replace(TimeString, "-", ":") & vbNewLine & vbNewLine
            Reporte &= "Caja " & CajaControlV10.Caja & "   Usuario: " & "Master" & vbNewLine & vbNewLine
            CajaString &= "SISTEMA" & vbNewLine
            CajaString &= "---------------------------------------------" & vbNewLine
            ' SISTEMA block: figures derived from the system totals, each rounded to two decimals
            ' for printing.
            CajaString &= "Total de Venta= $ " & ContableControlV10.RedondearDecimales(TotalEnVentas, 2) & vbNewLine
            CajaString &= "Total de Venta en Efectivo= $ " & ContableControlV10.RedondearDecimales(TotalEnEfectivo, 2) & vbNewLine
            CajaString &= "Total de Venta en Documentos= $ " & ContableControlV10.RedondearDecimales(TotalEnVentas - TotalEnEfectivo, 2) & vbNewLine
            CajaString &= "Total Devoluciones en Efectivo= $ -" & ContableControlV10.RedondearDecimales(TotalDevolucionEfectivo, 2) & vbNewLine
            CajaString &= "Total Devoluciones en Saldo Electrónico= $ -" & ContableControlV10.RedondearDecimales(TotalDevolucionSaldoElectronico, 2) & vbNewLine
            CajaString &= "Total de Fondos Recibidos $ " & ContableControlV10.RedondearDecimales(TotalDeEfectivoEnCaja, 2) & vbNewLine
            ' Expected cash again, matching the check above: 600 − 50 + 500 = 1050 in the example.
            CajaString &= "Total de Efectivo en Caja= $ " & ContableControlV10.RedondearDecimales(TotalEnEfectivo - TotalDevolucionEfectivo + TotalDeEfectivoEnCaja, 2) & vbNewLine
            CajaString &= "Total en Caja= $ " & ContableControlV10.RedondearDecimales(TotalEnCaja - TotalDevolucionEfectivo, 2) & vbNewLine
            CajaString &= "---------------------------------------------" & vbNewLine & vbNewLine
            CajaString &= "USUARIO" & vbNewLine
            CajaString &= "---------------------------------------------" & vbNewLine
            ' USUARIO block: the counted amounts taken from the labels filled by CalcularTodo.
            CajaString &= "Total de Efectivo en Caja despues de Venta= $ " & ContableControlV10.RedondearDecimales(LABEL_TotalEnEfectivo.Text, 2) & vbNewLine
            CajaString &= "Total de Documentos en Caja despues de Venta= $ " & ContableControlV10.RedondearDecimales(LABEL_TotalEnDocumentos.Text, 2) & vbNewLine
            CajaString &= "Total en Caja despues de Venta= $ " & ContableControlV10.RedondearDecimales(CType(LABEL_TotalEnEfectivo.Text, Double) + CType(LABEL_TotalEnDocumentos.Text, Double), 2) & vbNewLine
            CajaString &= "---------------------------------------------" & vbNewLine & vbNewLine
            ' Counted cash + cash returns − (cash sales + fund), which equals counted minus
            ' expected cash. Example: counting 1040 gives 1040 + 50 − 1100 = −10, a shortage of
            ' 10.
            CajaString &= "Diferencia de Efectivo en Caja= $ " & ContableControlV10.RedondearDecimales(CType(LABEL_TotalEnEfectivo.Text, Double) + TotalDevolucionEfectivo - (TotalEnEfectivo + TotalDeEfectivoEnCaja), 2) & vbNewLine
            ' Counted documents minus the system's non-cash sales; negative means fewer documents
            ' than expected.
            CajaString &= "Diferencia de Documentos= $ " & ContableControlV10.RedondearDecimales(CType(LABEL_TotalEnDocumentos.Text, Double) - (TotalEnVentas - TotalEnEfectivo), 2) & vbNewLine
            Reporte &= CajaString

            Reporte &= ArchivosControl.AbrirFileTxt(Application.StartupPath & "\LeyendaCorteDiferencias.txt") & vbNewLine
            Reporte &= vbNewLine & vbNewLine & vbNewLine & vbNewLine
            Reporte &= vbNewLine & "          ________________" & vbNewLine
            Reporte &= vbNewLine & "           NOMBRE Y FIRMA"
            Reporte &= vbNewLine & "               CAJERO" & vbNewLine
            Reporte &= vbNewLine & vbNewLine & vbNewLine & vbNewLine
            Reporte &= vbNewLine & "          ________________" & vbNewLine
            Reporte &= vbNewLine & "           NOMBRE Y FIRMA"
            Reporte &= vbNewLine & "          RESPONSABLE CORTE"
            Reporte &= vbNewLine & vbNewLine & vbNewLine

            ' The Cortes folder must exist before the report file (and any deposit file) is
            ' written there.
            If Not System.IO.Directory.Exists(Application.StartupPath & "\Cortes") Then
                MkDir(Application.StartupPath & "\Cortes")
            End If

            ' The file name joins the day, month, year, hour, minute and second digits without
            ' padding or separators.
            Dim Archivo As String = Application.StartupPath & "\Cortes\Corte_" & CType(CajaControlV10.FechaSistema, Date).Day & CType(CajaControlV10.FechaSistema, Date).Month & CType(CajaControlV10.FechaSistema, Date).Year & TimeOfDay.Hour & TimeOfDay.Minute & TimeOfDay.Second & ".crt"
            ' The full report is shown before the user decides whether to save it.
            MsgBox(Reporte)
            ' Yes writes the file, prints, and registers the cut with its tickets and returns. No
            ' (the Else at the end) only offers printing, with nothing saved or recorded.
            If MsgBox("¿Desea guardar el corte?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ArchivosControl.CreaArchivo(Archivo, Reporte, False)
                If CajaControlV10.Printer Then
                    MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(Reporte, CajaControlV10.RutaPrinter, "EPSON")
                    MiniPrinterControlV10.CortarPapelMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
                Else
                    ImprimirControlV10.Imprimir(Reporte, CajaControlV10.RutaPrinter)
                    MiniPrinterControlV10.CortarPapelPrinter(CajaControlV10.RutaPrinter, "EPSON")
                End If
                ' A nonzero id is treated as success by the check below. The counted cash is taken
                ' from the label, but the document amounts are taken as raw box text.
                Dim IdCorte As Integer = DataBaseControl.InsertaTabla_REGISTRO_CORTES(CajaControlV10.Sucursal, CajaControlV10.Caja, TotalDeEfectivoEnCaja, TotalEnVentas, LABEL_TotalEnEfectivo.Text, TEXTBOX_TotalEnDocumentos.Text, TEXTBOX_OtrosDocumentos.Text, 1, 1)
                If Not IdCorte = 0 Then
                    'Actualiza Cortes
                    Dim DATA As New DataTable
                    ' Every enabled ticket is passed to CorteVentas and linked to this cut. A
                    ' failed link only shows a message, and the loop continues with the next
                    ' ticket.
                    DATA = DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM REGISTRO_TICKETS WHERE ENABLE=1")
                    For Fila As Integer = 0 To (DATA.Rows.Count - 1)
                        CajaControlV10.CorteVentas(DATA.Rows(Fila).Item("TICKET_ID"))
                        If Not DataBaseControl.InsertaTabla_CORTE_TICKET(IdCorte, DATA.Rows(Fila).Item("TICKET_ID"), 1) Then
                            MsgBox("Error al Insertar el Ticket " & DATA.Rows(Fila).Item("TICKET_ID") & " en el corte " & IdCorte, MsgBoxStyle.Critical)
                        End If
                    Next

                    'Actualiza Devoluciones
                    DATA = DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM TIPOS_DEVOLUCION WHERE ENABLE=1")
                    For Fila As Integer = 0 To (DATA.Rows.Count - 1)
                        ' Every enabled return type has its enable value set to 2. Failures are
                        ' reported using the row's NUM column and do not stop the loop.
                        If Not DataBaseControl.EditaEnable_TIPOS_DEVOLUCION("TIPO_DEVOLUCION_ID=" & DATA.Rows(Fila).Item("TIPO_DEVOLUCION_ID"), 2) Then
                            MsgBox("Error al editar la devolucion " & DATA.Rows(Fila).Item("NUM"), MsgBoxStyle.Critical)
                        End If
                    Next

                    'Reinicia Caja en 0 ***************************************************
                    If MsgBox("¿Desea dejar la caja en 0?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim RutaDeposito As String = Application.StartupPath & "\DepositoCorte"
                        If Not System.IO.Directory.Exists(RutaDeposito) Then
                            System.IO.Directory.CreateDirectory(RutaDeposito)
                        End If
                        ' The deposit templates are read from the DepositoCorte folder; the folder
                        ' is created first so later runs find a place for them.
                        Dim ReferenciaDeposito As String = ArchivosControl.AbrirFileTxt(RutaDeposito & "\ReferenciaDeposito.txt")
                        Dim TicketDeposito As String = ArchivosControl.AbrirFileTxt(RutaDeposito & "\DepositoCorte.txt")
                        Dim Encabezado As String = ArchivosControl.AbrirFileTxt(RutaDeposito & "\EncabezadoDepositoCorte.txt")
                        Dim Pie As String = ArchivosControl.AbrirFileTxt(RutaDeposito & "\PieDepositoCorte.txt")
                        ' The slip is built only when the ticket template has text and cash sales
                        ' cover cash returns, so the deposit amount below is never negative. With
                        ' the example, 600 − 50 = 550.
                        If Not TicketDeposito = "" And TotalEnEfectivo >= TotalDevolucionEfectivo Then
                            Dim ArchivoDeposito As String = Application.StartupPath & "\Cortes\Deposito_" & CType(CajaControlV10.FechaSistema, Date).Day & CType(CajaControlV10.FechaSistema, Date).Month & CType(CajaControlV10.FechaSistema, Date).Year & TimeOfDay.Hour & TimeOfDay.Minute & TimeOfDay.Second & ".dpt"
                            Dim DepositoTotal As String = Encabezado & vbNewLine & vbNewLine
                            DepositoTotal &= "Fecha de impresión: " & CajaControlV10.FechaSistema & vbNewLine & vbNewLine
                            ' The placeholder token in the ticket template is replaced with the
                            ' reference text from its file.
                            DepositoTotal &= Replace(TicketDeposito, "\VB/-Referencia-\VB/", ReferenciaDeposito) & vbNewLine
                            DepositoTotal &= "Total a Depositar:  $ " & ContableControlV10.RedondearDecimales(TotalEnEfectivo - TotalDevolucionEfectivo, 2) & vbNewLine
                            DepositoTotal &= Pie & vbNewLine
                            DepositoTotal &= vbNewLine
                            MsgBox(DepositoTotal)
                            ArchivosControl.CreaArchivo(ArchivoDeposito, DepositoTotal, False)
                            If CajaControlV10.Printer Then
                                MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(DepositoTotal, CajaControlV10.RutaPrinter, "EPSON")
                                MiniPrinterControlV10.CortarPapelMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
                            Else
                                ImprimirControlV10.Imprimir(DepositoTotal, CajaControlV10.RutaPrinter)
                                MiniPrinterControlV10.CortarPapelPrinter(CajaControlV10.RutaPrinter, "EPSON")
                            End If
                        End If
                        ' The register is set to "0" whenever the user chose the reset, whether or
                        ' not a deposit slip was produced.
                        If Not DataBaseControl.EditaTabla_REGISTRO_CAJAS(CajaControlV10.Caja, "0", 1) Then
                            MsgBox("Error al reiniciar la Caja.", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Enables the timer on the Herramientas form, then closes this form. This
                    ' happens only after a cut is registered.
                    Herramientas.TIMER_Cerrar.Enabled = True
                    Me.Close()

                Else
                    ' When the insert returns 0, no tickets or returns are touched and the form
                    ' stays open, but the report file has already been written and printed.
                    MsgBox("Error al registrar el Corte.", MsgBoxStyle.Critical)
                End If
            Else
                ' Declining to save still allows printing the report, and leaves the form open for
                ' corrections.
                If MsgBox("¿Deseas Imprimir el Reporte?", MsgBoxStyle.YesNo) = _
                MsgBoxResult.Yes Then
                    If CajaControlV10.Printer Then
                        MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(Reporte, CajaControlV10.RutaPrinter, "EPSON")
                        MiniPrinterControlV10.CortarPapelMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
                    Else
                        ImprimirControlV10.Imprimir(Reporte, CajaControlV10.RutaPrinter)
                        MiniPrinterControlV10.CortarPapelPrinter(CajaControlV10.RutaPrinter, "EPSON")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception stops the sequence where it occurs and shows its message. Steps
            ' already done, such as the written file, printing or database inserts, stay in place.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the apply picture works the same as pressing Enter in a box.
    ''' </summary>
    Private Sub PICTURE_Aplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Aplicar.Click
        AplicaCorte()
    End Sub

    ''' <summary>
    ''' Clicking the escape picture works the same as pressing Escape: it closes the form without a
    ''' cut.
    ''' </summary>
    Private Sub PICTURE_Escapar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Escapar.Click
        Me.Close()
    End Sub

End Class
