''' <summary>
''' A cash-withdrawal form: the user enters counts of each coin and bill plus document amounts, and
''' every edit recomputes the cash, document and overall totals shown in labels. Key presses from
''' each input box and from the form go to one dispatcher, where Escape closes the form and Enter
''' starts the withdrawal. The withdrawal first asks for a reason and an authoriser, then builds a
''' receipt from those answers, the label totals and the system totals. It saves the receipt to a
''' file and shows it. If the user confirms, it writes the reduced fund to the database and then
''' prints it; if not, it can print a short preview.
''' </summary>
Public Class RetiroFondo

    ''' <summary>
    ''' Set by the prompts in PICTURE_Aplicar_Click and read only when RetiraFondoCaja builds the
    ''' receipt. Because RetiraFondoCaja is public, a direct call prints whatever these last held,
    ''' starting from "".
    ''' </summary>
    Private MotivoRetiro As String = ""
    Private AutorizaRetiro As String = ""

    ''' <summary>
    ''' Every text box and the form send their KeyDown here. Keys that no Case lists pass through
    ''' with no effect.
    ''' </summary>
    Public Sub KeyDownPress(e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Escape
                Close()
            Case Keys.Enter
                ' Enter applies as the picture does, asking first for the reason and the authoriser.
                PICTURE_Aplicar_Click(Nothing, Nothing)
            ' F2 to F9 match empty cases, so on this form they do nothing.
            Case Keys.F2
            Case Keys.F3
            Case Keys.F4
            Case Keys.F5
            Case Keys.F6
            Case Keys.F7
            Case Keys.F8
            Case Keys.F9
        End Select
    End Sub

    ''' <summary>
    ''' Empties all sixteen input boxes. Each Clear that changes a box's text raises that box's
    ''' TextChanged, which runs CalcularTodo, so the labels follow the emptied boxes.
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

    ''' <summary>
    ''' Runs only after the reason and authoriser are set. It builds the full receipt, saves it to
    ''' disk, shows it, and only on confirmation updates the stored fund and prints. Any exception
    ''' goes to the single Catch, which only shows its message; nothing later in the sequence runs.
    ''' </summary>
    Public Sub RetiraFondoCaja()
        Try
            ' Both system totals are read before EditaTabla_REGISTRO_CAJAS below changes the stored balance. The receipt
            ' therefore shows the figures from before this withdrawal.
            Dim TotalVentasSistema As Double = CajaControlV10.TotalVentasCorte()
            Dim TotalCajaSistema As Double = CajaControlV10.TotalCajaCorte(CajaControlV10.Caja)
            ' The withdrawal amount is read back from the labels that CalcularTodo fills, not from
            ' the text boxes. Text that CDbl cannot convert throws here, before any file, database
            ' or printer step.
            Dim TotalRetiroFondoCaja As Double = CDbl(LABEL_TotalEnEfectivo.Text) + CDbl(LABEL_TotalEnDocumentos.Text)

            Dim Ticket As String = ""
            Dim TicketNOTA As String = ""
            ' The receipt starts with the contents of EncabezadoTicket.txt in the program folder,
            ' followed by two blank lines.
            Ticket = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\EncabezadoTicket.txt") & vbNewLine & vbNewLine

            ' Any dashes in the time string become colons before it is printed.
            Ticket &= "Recibo de Retiro de Caja al " & CajaControlV10.FechaSistema & " a las " & Replace(TimeString, "-", ":") & vbNewLine & vbNewLine
            Ticket &= "Caja " & CajaControlV10.Caja & "   Usuario: Master" & vbNewLine & vbNewLine

            ' TicketNOTA is built apart from the rest and then appended to Ticket, so the preview
            ' branch below can print just this block. That block holds the system totals and the
            ' amounts handed over, without the reason, authoriser or signature lines.
            TicketNOTA &= "SISTEMA" & vbNewLine
            TicketNOTA &= "---------------------------------------------" & vbNewLine
            TicketNOTA &= "Total de Venta= $ " & TotalVentasSistema & vbNewLine
            TicketNOTA &= "Total en Fondo= $ " & TotalCajaSistema & vbNewLine
            TicketNOTA &= "---------------------------------------------" & vbNewLine & vbNewLine

            TicketNOTA &= "El USUARIO MASTER recibe:" & vbNewLine
            TicketNOTA &= "---------------------------------------------" & vbNewLine
            TicketNOTA &= "Total de Efectivo Entregado= $ " & LABEL_TotalEnEfectivo.Text & vbNewLine
            TicketNOTA &= "Total de Documentos Entregados= $ " & LABEL_TotalEnDocumentos.Text & vbNewLine
            TicketNOTA &= "---------------------------------------------" & vbNewLine & vbNewLine

            Ticket &= TicketNOTA

            Ticket &= "Motivo Retiro:" & vbNewLine & vbNewLine
            Ticket &= MotivoRetiro & vbNewLine & vbNewLine
            Ticket &= "---------------------------------------------" & vbNewLine & vbNewLine

            Ticket &= "Autorizado por:" & vbNewLine & vbNewLine
            Ticket &= AutorizaRetiro & vbNewLine & vbNewLine

            Ticket &= "---------------------------------------------" & vbNewLine & vbNewLine

            Ticket &= "Fondo Anterior en caja= $ " & TotalCajaSistema & vbNewLine
            Ticket &= "Venta Anterior en caja= $ " & TotalVentasSistema & vbNewLine
            Ticket &= "Fondo Entregado en este documento= $ " & TotalRetiroFondoCaja & vbNewLine
            ' Fund minus withdrawal plus sales. For example, a fund of 1500, a withdrawal of 400
            ' and sales of 2000 print 3100. This printed figure is not the value that
            ' EditaTabla_REGISTRO_CAJAS stores.
            Ticket &= "Cantidad Total en caja= $ " & TotalCajaSistema - TotalRetiroFondoCaja + TotalVentasSistema & vbNewLine
            Ticket &= vbNewLine & vbNewLine & vbNewLine & vbNewLine

            Ticket &= vbNewLine & "          ________________"
            Ticket &= vbNewLine & "           NOMBRE Y FIRMA" & vbNewLine
            Ticket &= vbNewLine & "               CAJERO" & vbNewLine
            Ticket &= vbNewLine

            Ticket &= vbNewLine & vbNewLine & vbNewLine & vbNewLine

            Ticket &= vbNewLine & "          ________________"
            Ticket &= vbNewLine & "           NOMBRE Y FIRMA" & vbNewLine
            Ticket &= vbNewLine & "            RETIRA FONDO" & vbNewLine
            Ticket &= vbNewLine

            Ticket &= vbNewLine & vbNewLine & vbNewLine & vbNewLine

            Ticket &= vbNewLine & "          ________________"
            Ticket &= vbNewLine & "           NOMBRE Y FIRMA" & vbNewLine
            Ticket &= vbNewLine & "           AUTORIZA FONDO" & vbNewLine
            Ticket &= vbNewLine

            'Crear Archivo Caja
            If Not System.IO.Directory.Exists(Application.StartupPath & "\RetirosCaja") Then
                MkDir(Application.StartupPath & "\RetirosCaja")
            End If

            ' The name joins the caja, then day, month, year, hour, minute and second, with no
            ' separators or zero padding. For example, day 5, month 3 and hour 9 each add a single
            ' digit.
            Dim RutaFileVenta As String = Application.StartupPath & "\RetirosCaja\RetirosCaja" & CajaControlV10.Caja & "_" & CDate(CajaControlV10.FechaSistema).Day & CDate(CajaControlV10.FechaSistema).Month & CDate(CajaControlV10.FechaSistema).Year & TimeOfDay.Hour & TimeOfDay.Minute & TimeOfDay.Second & ".crt"
            ' The file is written before the user is asked to confirm, so it stays on disk even
            ' when the answer is No.
            ArchivosControl.CreaArchivo(RutaFileVenta, Ticket, False)

            ' The whole receipt is shown on screen before the confirmation question.
            MsgBox(Ticket)

            If MsgBox("¿Esta seguro de guardar los cambios efectuados?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The stored value is the system fund minus the withdrawal, without sales. For
                ' example, a fund of 1500 and a withdrawal of 400 store 1100.
                If DataBaseControl.EditaTabla_REGISTRO_CAJAS(CajaControlV10.Caja, TotalCajaSistema - TotalRetiroFondoCaja, 1) = True Then
                    ' Printing and closing happen only after the database call returns True. A
                    ' failed update therefore leaves the form open with its counts kept.
                    MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(Ticket, CajaControlV10.RutaPrinter, "EPSON")
                    MiniPrinterControlV10.CortarPapelMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")

                    Me.Close()
                Else
                    MsgBox("Error al registrar el Fondo de Caja.", MsgBoxStyle.Critical)
                End If
            Else
                ' Declining the save leaves the database untouched; the user may still print the
                ' TicketNOTA block as a preview.
                If MsgBox("¿Deseas Imprimir el Reporte previo?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(TicketNOTA, CajaControlV10.RutaPrinter, "EPSON")
                    MiniPrinterControlV10.CortarPapelMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
                End If
            End If

        Catch EX As Exception
            MsgBox(EX.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both the click and the Enter key. An empty answer to either prompt stops the
    ''' withdrawal, and InputBox returns "" on Cancel. If the second prompt is cancelled,
    ''' MotivoRetiro keeps the reason already typed.
    ''' </summary>
    Private Sub PICTURE_Aplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Aplicar.Click
        MotivoRetiro = InputBox("Escriba el motivo del retiro del fondo:")
        If MotivoRetiro = "" Then Exit Sub

        AutorizaRetiro = InputBox("Escriba quien autoriza el retiro:")
        If AutorizaRetiro = "" Then Exit Sub

        RetiraFondoCaja()
    End Sub

    ''' <summary>
    ''' Every input box has the same pair of handlers: KeyDown goes to KeyDownPress, and TextChanged
    ''' recomputes all totals.
    ''' </summary>
    Private Sub TEXTBOX_5centavos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_5centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_5centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_5centavos.TextChanged
        CalcularTodo()
    End Sub

    ''' <summary>
    ''' Recomputes the three labels from scratch on every edit; it keeps no running total.
    ''' </summary>
    Private Sub CalcularTodo()
        Try
            ' The overall total is assigned first. If a document box holds text that CDbl rejects,
            ' the throw here leaves all three labels unchanged, and the Catch shows the message.
            LABEL_TotalenCaja.Text = CalcularTotalEnEfectivo() + CalcularTotalEnDocumentos()
            LABEL_TotalEnDocumentos.Text = CalcularTotalEnDocumentos()
            LABEL_TotalEnEfectivo.Text = CalcularTotalEnEfectivo()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Multiplies each box's count by its face value. Val reads only the leading number, so empty
    ''' or non-numeric text counts as 0. For example, 3 in the 50-centavo box and 2 in the 100-peso
    ''' box give 1.5 + 200 = 201.5. The function has no declared type, so it returns the Double as
    ''' Object.
    ''' </summary>
    Private Function CalcularTotalEnEfectivo()
        Dim Total As Double = 0

        'MONEDAS
        Total += Val(TEXTBOX_5centavos.Text) * 0.05
        Total += Val(TEXTBOX_10centavos.Text) * 0.1
        Total += Val(TEXTBOX_20centavos.Text) * 0.2
        Total += Val(TEXTBOX_50centavos.Text) * 0.5

        Total += Val(TEXTBOX_1pesos.Text) * 1.0
        Total += Val(TEXTBOX_2pesos.Text) * 2.0
        Total += Val(TEXTBOX_5pesos.Text) * 5.0
        Total += Val(TEXTBOX_10pesos.Text) * 10.0
        Total += Val(TEXTBOX_20pesos.Text) * 20.0
        Total += Val(TEXTBOX_50pesos.Text) * 50.0

        'BILLETES
        Total += Val(TEXTBOX_100pesos.Text) * 100.0
        Total += Val(TEXTBOX_200pesos.Text) * 200.0
        Total += Val(TEXTBOX_500pesos.Text) * 500.0
        Total += Val(TEXTBOX_1000pesos.Text) * 1000.0

        Return Total
    End Function

    ''' <summary>
    ''' Adds the two document amounts and skips an empty box. Unlike the cash boxes, these use CDbl,
    ''' so non-numeric text throws instead of counting as 0.
    ''' </summary>
    Private Function CalcularTotalEnDocumentos()
        Dim Total As Double = 0
        If TEXTBOX_TotalEnDocumentos.Text <> "" Then Total += CDbl(TEXTBOX_TotalEnDocumentos.Text)
        If TEXTBOX_OtrosDocumentos.Text <> "" Then Total += CDbl(TEXTBOX_OtrosDocumentos.Text)

        Return Total
    End Function

    ''' <summary>
    ''' Closes the form without a prompt; nothing is written.
    ''' </summary>
    Private Sub PICTURE_Escapar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Escapar.Click
        Me.Close()
    End Sub

    Private Sub TEXTBOX_10centavos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_10centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_10centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_10centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_20centavos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_20centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_20centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_20centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_50centavos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_50centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_50centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_50centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_1pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_1pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_1pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_1pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_2pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_2pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_2pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_2pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_5pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_5pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_5pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_5pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_10pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_10pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_10pesos_RightToLeftChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_10pesos.RightToLeftChanged

    End Sub

    Private Sub TEXTBOX_10pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_10pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_20pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_20pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_20pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_20pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_50pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_50pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_50pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_50pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_100pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_100pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_100pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_100pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_200pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_200pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_200pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_200pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_500pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_500pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_500pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_500pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_1000pesos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_1000pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_1000pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_1000pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_TotalEnDocumentos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_TotalEnDocumentos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_TotalEnDocumentos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_TotalEnDocumentos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_OtrosDocumentos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_OtrosDocumentos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_OtrosDocumentos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_OtrosDocumentos.TextChanged
        CalcularTodo()
    End Sub

    ''' <summary>
    ''' Keys raised on the form itself go through the same dispatcher the text boxes use.
    ''' </summary>
    Private Sub FondoCaja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        KeyDownPress(e)
    End Sub

    ''' <summary>
    ''' Opens the cash drawer first, when the AbrirCajon setting is on, then empties every input box
    ''' so the form starts from zero counts.
    ''' </summary>
    Private Sub FondoCaja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Si esta prendido abrir la gaveta
        If CajaControlV10.AbrirCajon Then
            MiniPrinterControlV10.AbrirCajonMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
        End If

        LimpiarTextbox()
    End Sub
End Class
