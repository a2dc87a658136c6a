''' <summary>
''' Form for counting the float handed into a till, by coin and note denomination plus two document
''' amounts. Every entry box routes its TextChanged to CalcularTodo, which refreshes the cash,
''' document and grand-total labels, and its KeyDown to KeyDownPress, so Enter applies and Escape
''' closes from any box. AplicaFondoCaja reads those labels back and joins them with the sale and
''' float figures from TotalVentasCorte and TotalCajaCorte into a ticket text. It writes the text to
''' a file and shows it, then either records the float through EditaTabla_REGISTRO_CAJAS and prints,
''' or offers a print only. The load step opens the drawer when configured and empties the boxes;
''' the shared globals Caja, Printer, RutaPrinter and AbrirCajon steer the drawer, the file name and
''' the printer path.
''' </summary>
Public Class FondoCaja
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    ''' <summary>
    ''' Shared key router for every entry box and the form itself. Escape closes the form without
    ''' saving, and Enter runs the same apply path as the Aplicar picture. Other keys fall through
    ''' and leave the typed text to TextChanged.
    ''' </summary>
    Public Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                AplicaFondoCaja()
            Case Keys.F2
                Exit Sub
            Case Keys.F3
                Exit Sub
            Case Keys.F4
                Exit Sub
            Case Keys.F5
                Exit Sub
            Case Keys.F6
                Exit Sub
            Case Keys.F7
                Exit Sub
            Case Keys.F8
                Exit Sub
            Case Keys.F9
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Empties all sixteen entry boxes: fourteen denominations and the two document amounts.
    ''' Clearing a box that holds text raises its TextChanged handler, so the labels are recomputed
    ''' as the boxes empty.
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
    ''' The whole body sits in one Try, so a failure at any step shows only the exception message.
    ''' Once the file step is reached, the ticket file is written before the user chooses whether to
    ''' save. A failure after that point leaves the file on disk with nothing recorded.
    ''' </summary>
    Public Sub AplicaFondoCaja()
        Try
            Dim totalcortecaja As Double = TotalVentasCorte()
            Dim fondocorte As Double = TotalCajaCorte(CInt(Caja))
            ' The labels are refreshed from the boxes here, so the ticket never uses totals left
            ' over from an earlier keystroke.
            LABEL_TotalEnDocumentos.Text = CalcularTotalEnDocumentos()
            LABEL_TotalEnEfectivo.Text = CalcularTotalEnEfectivo()
            ' This is parsed back from the labels, which are refreshed from the boxes just above.
            ' CDbl follows the current culture's decimal separator.
            Dim SumaEfectivoYDoc As Double = CDbl(LABEL_TotalEnEfectivo.Text) + CDbl(LABEL_TotalEnDocumentos.Text)

            Dim str As String = ""
            Dim TEXTO As String = ""
            ' The ticket starts with the text of EncabezadoTicket.txt from the program folder. It
            ' is followed by the time, with any "-" in TimeString turned into ":" so the printed
            ' time always uses colons.
            str = AbrirFileTxt(Application.StartupPath + "\EncabezadoTicket.txt") + vbNewLine + vbNewLine
            str += "Recibo de Fondo de Caja al " + FechaSistema + " a las " + Replace(TimeString, "-", ":") + vbNewLine + vbNewLine
            str += "Caja " + Caja + "   Usuario: Master" + vbNewLine + vbNewLine

            TEXTO += "SISTEMA" + vbNewLine
            TEXTO += "---------------------------------------------" + vbNewLine
            TEXTO += "Total de Venta= $ " + CStr(totalcortecaja) + vbNewLine
            TEXTO += "Total en Fondo= $ " + CStr(fondocorte) + vbNewLine
            TEXTO += "---------------------------------------------" + vbNewLine + vbNewLine
            TEXTO += "El USUARIO MASTER recibe:" + vbNewLine
            TEXTO += "---------------------------------------------" + vbNewLine
            TEXTO += "Total de Efectivo Recibido= $ " + LABEL_TotalEnEfectivo.Text + vbNewLine
            TEXTO += "Total de Documentos Recibidos= $ " + LABEL_TotalEnDocumentos.Text + vbNewLine
            TEXTO += "---------------------------------------------" + vbNewLine + vbNewLine
            ' Worked figures: with 500 in cash and 100 in documents, SumaEfectivoYDoc is 600. With
            ' a previous float of 1000 and a sale of 2000, the total line below prints 600 + 1000
            ' + 2000 = 3600.
            TEXTO += "Fondo Anterior en caja= $ " + CStr(fondocorte) + vbNewLine
            TEXTO += "Venta Anterior en caja= $ " + CStr(totalcortecaja) + vbNewLine
            TEXTO += "Fondo Recibido en este documento= $ " + CStr(SumaEfectivoYDoc) + vbNewLine
            TEXTO += "Cantidad Total en caja= $ " + CStr(SumaEfectivoYDoc + fondocorte + totalcortecaja) + vbNewLine

            str += TEXTO
            str += vbNewLine + vbNewLine + vbNewLine + vbNewLine
            str += vbNewLine + "          ________________"
            str += vbNewLine + "           NOMBRE Y FIRMA" + vbNewLine
            str += vbNewLine + "               CAJERO" + vbNewLine
            str += vbNewLine + vbNewLine + vbNewLine + vbNewLine
            str += vbNewLine + "          ________________"
            str += vbNewLine + "           NOMBRE Y FIRMA" + vbNewLine
            str += vbNewLine + "           ENTREGA FONDO" + vbNewLine
            str += vbNewLine
            str += vbNewLine

            ' The folder is created on first use so that the file write below has a target
            ' directory.
            If Not IO.Directory.Exists(Application.StartupPath + "\FondosCaja") Then
                MkDir(Application.StartupPath + "\FondosCaja")
            End If
            ' The date and time parts are appended with zero padding, so the length of the file
            ' name is fixed.
            Dim file As String = Application.StartupPath + "\FondosCaja\FondosCaja" + Caja + "_" + CDate(FechaSistema).ToString("ddMMyyyy") + TimeOfDay.ToString("HHmmss") + ".crt"
            CreaArchivo(file, str, False)
            MsgBox(str)
            ' The answer decides two paths. Yes records the float and prints. No only offers to
            ' print, and the form stays open either way on that path.
            If MsgBox("¿Desea guardar el Fondo de Caja?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' The value stored is the counted amount plus the previous float, without the
                ' sale, so it differs from the printed "Cantidad Total". With the figures above it
                ' stores "1600", not 3600. Printing and closing happen only when the call returns
                ' True; otherwise the form stays open for another try.
                If EditaTabla_REGISTRO_CAJAS(CInt(Caja), CStr(SumaEfectivoYDoc + fondocorte), 1) Then
                    ' Printer picks the mini-printer routines over the general ones. Both branches
                    ' cut the paper after the text.
                    If Printer Then
                        ImprimirTextoMiniPrinterV10(str, RutaPrinter, "EPSON")
                        CortarPapelMiniPrinterV10(RutaPrinter, "EPSON")
                    Else
                        Imprimir(str, RutaPrinter)
                        CortarPapelPrinter(RutaPrinter, "EPSON")
                    End If
                    Me.Close()
                Else
                    MsgBox("Error al registrar el Fondo de Caja.", MsgBoxStyle.Critical)
                End If
            Else
                ' On the print-only path nothing is recorded, but the ticket file written above
                ' remains.
                If MsgBox("¿Deseas Imprimir el Reporte", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If Printer Then
                        ImprimirTextoMiniPrinterV10(str, RutaPrinter, "EPSON")
                        CortarPapelMiniPrinterV10(RutaPrinter, "EPSON")
                    Else
                        Imprimir(str, RutaPrinter)
                        CortarPapelPrinter(RutaPrinter, "EPSON")
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PICTURE_Aplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Aplicar.Click
        AplicaFondoCaja()
    End Sub

    ''' <summary>
    ''' The paired KeyDown and TextChanged handlers below follow one pattern. Any box can trigger
    ''' apply or close, and any edit refreshes all three totals.
    ''' </summary>
    Private Sub TEXTBOX_5centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_5centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_5centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_5centavos.TextChanged
        CalcularTodo()
    End Sub
    ''' <summary>
    ''' The grand total is the sum of both calculations. The two parts are then shown separately.
    ''' Since each function recalculates from the boxes, all three labels agree after one call. An
    ''' error is caught here and shown as a message, and the labels keep the values from before the
    ''' failed line.
    ''' </summary>
    Private Sub CalcularTodo()
        Try
            ' Both functions return Object holding a Double, so "+" adds the numbers and does not
            ' join text.
            LABEL_TotalenCaja.Text = CalcularTotalEnEfectivo() + CalcularTotalEnDocumentos()
            LABEL_TotalEnDocumentos.Text = CalcularTotalEnDocumentos()
            LABEL_TotalEnEfectivo.Text = CalcularTotalEnEfectivo()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each box count times its face value, summed. Val reads the leading number, returns 0 for an
    ''' empty or non-numeric box, and always takes "." as the decimal point. For example, "3"
    ''' twenty-peso notes and "4" fifty-centavo coins give 60 + 2 = 62.
    ''' </summary>
    Private Function CalcularTotalEnEfectivo()
        Dim total As Double = 0
        total += Val(TEXTBOX_5centavos.Text) * 0.05
        total += Val(TEXTBOX_10centavos.Text) * 0.1
        total += Val(TEXTBOX_20centavos.Text) * 0.2
        total += Val(TEXTBOX_50centavos.Text) * 0.5
        total += Val(TEXTBOX_1pesos.Text) * 1
        total += Val(TEXTBOX_2pesos.Text) * 2
        total += Val(TEXTBOX_5pesos.Text) * 5
        total += Val(TEXTBOX_10pesos.Text) * 10
        total += Val(TEXTBOX_20pesos.Text) * 20
        total += Val(TEXTBOX_50pesos.Text) * 50
        total += Val(TEXTBOX_100pesos.Text) * 100
        total += Val(TEXTBOX_200pesos.Text) * 200
        total += Val(TEXTBOX_500pesos.Text) * 500
        total += Val(TEXTBOX_1000pesos.Text) * 1000

        Return total
    End Function
    ''' <summary>
    ''' Unlike the cash boxes, these two hold money amounts, not counts. The text is converted
    ''' implicitly when added, so non-numeric text such as "abc" throws. CalcularTodo or
    ''' AplicaFondoCaja then shows that exception's message. An empty box is skipped and counts as
    ''' 0.
    ''' </summary>
    Private Function CalcularTotalEnDocumentos()
        Dim Total As Double = 0
        If TEXTBOX_TotalEnDocumentos.Text <> "" Then
            Total += TEXTBOX_TotalEnDocumentos.Text
        End If
        If TEXTBOX_OtrosDocumentos.Text <> "" Then
            Total += TEXTBOX_OtrosDocumentos.Text
        End If
        Return Total
    End Function

    ''' <summary>
    ''' Closing through this picture, like Escape, records nothing.
    ''' </summary>
    Private Sub PICTURE_Escapar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Escapar.Click
        Me.Close()
    End Sub

    Private Sub TEXTBOX_10centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_10centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_10centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_10centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_20centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_20centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_20centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_20centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_50centavos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_50centavos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_50centavos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_50centavos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_1pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_1pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_1pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_1pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_2pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_2pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_2pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_2pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_5pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_5pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_5pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_5pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_10pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_10pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_10pesos_RightToLeftChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_10pesos.RightToLeftChanged

    End Sub

    Private Sub TEXTBOX_10pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_10pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_20pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_20pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_20pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_20pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_50pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_50pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_50pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_50pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_100pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_100pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_100pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_100pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_200pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_200pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_200pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_200pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_500pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_500pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_500pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_500pesos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_1000pesos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_1000pesos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_1000pesos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_1000pesos.TextChanged
        CalcularTodo()
    End Sub

    ''' <summary>
    ''' The two document boxes feed CalcularTotalEnDocumentos rather than the cash total. Through
    ''' CalcularTodo, any text change in them still updates the grand total.
    ''' </summary>
    Private Sub TEXTBOX_TotalEnDocumentos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_TotalEnDocumentos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_TotalEnDocumentos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_TotalEnDocumentos.TextChanged
        CalcularTodo()
    End Sub

    Private Sub TEXTBOX_OtrosDocumentos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_OtrosDocumentos.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_OtrosDocumentos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_OtrosDocumentos.TextChanged
        CalcularTodo()
    End Sub

    ''' <summary>
    ''' Keys that reach the form itself take the same route as keys typed in a box.
    ''' </summary>
    Private Sub FondoCaja_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyDownPress(e)
    End Sub

    ''' <summary>
    ''' Runs once as the form opens, before any counting is entered.
    ''' </summary>
    Private Sub FondoCaja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The drawer is opened only when AbrirCajon is set. Printer chooses between the
        ' mini-printer routine and the general one, using the same printer path as the ticket
        ' printing.
        If Printer Then
            If AbrirCajon Then
                Call AbrirCajonMiniPrinterV10(RutaPrinter, "EPSON")
            End If
        Else
            If AbrirCajon Then
                Call AbrirCajonPrinter(RutaPrinter, "EPSON")
            End If
        End If

        ' Starting from empty boxes means the totals reflect only what is counted in this session.
        LimpiarTextbox()
    End Sub
End Class
