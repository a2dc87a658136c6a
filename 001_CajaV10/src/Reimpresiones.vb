''' <summary>
''' Reprints a saved sales ticket. Typing a ticket number and pressing Enter loads the matching file
''' into the ticket box. Pressing Enter again on the same number, F4 or the print icon adds copy
''' banners to the text and sends it to the configured printer. Key handlers on the form, both
''' frames and both text boxes all route to KeyDownPress, so F4 and Escape work wherever focus sits.
''' TicketCargado records which number is loaded, which lets Enter choose between loading and
''' printing.
''' </summary>
Public Class Reimpresiones
    ''' <summary>
    ''' Number of the last ticket whose file came back non-empty; it stays empty until such a load
    ''' succeeds.
    ''' </summary>
    Public TicketCargado As String = ""

    Sub EscapaVentana()

        Me.Close()

    End Sub

    Sub Imprimir()

        ' Printing needs both a typed number and loaded ticket text; if either is empty, nothing
        ' prints and the form stays open.
        If TEXTBOX_NumTicket.Text = "" Then
            Exit Sub
        End If

        If TEXTBOX_Ticket.Text = "" Then
            Exit Sub
        End If


        ' The banner, wrapped by AjustaBloque into a 40-column left-aligned block, goes before
        ' every "Detalle:" occurrence, then at the top and at the bottom of the ticket.
        TEXTBOX_Ticket.Text = Replace(TEXTBOX_Ticket.Text, "Detalle:", ImprimirControlV10.AjustaBloque("COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL ", 40, ImprimirControlV10.AlineacionText.Izquierda) & vbCrLf & "Detalle:")

        TEXTBOX_Ticket.Text = ImprimirControlV10.AjustaBloque("COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL ", 40, ImprimirControlV10.AlineacionText.Izquierda) & vbCrLf & TEXTBOX_Ticket.Text

        TEXTBOX_Ticket.Text = TEXTBOX_Ticket.Text & vbCrLf & ImprimirControlV10.AjustaBloque("COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL*COPIA DEL ORIGINAL ", 40, ImprimirControlV10.AlineacionText.Izquierda) & vbCr & vbCrLf


        ' Each pass prints one copy and cuts the paper, CopiasTicket times; a count below 1 prints
        ' nothing. Printer = True uses the mini printer routine, otherwise the general print
        ' routine.
        If CajaControlV10.Printer = True Then
            For num = 1 To CajaControlV10.CopiasTicket
                MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(TEXTBOX_Ticket.Text, CajaControlV10.RutaPrinter, "EPSON")
                MiniPrinterControlV10.CortarPapelMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
            Next
        Else
            For num = 1 To CajaControlV10.CopiasTicket
                ImprimirControlV10.Imprimir(TEXTBOX_Ticket.Text, CajaControlV10.RutaPrinter)
                MiniPrinterControlV10.CortarPapelPrinter(CajaControlV10.RutaPrinter, "EPSON")
            Next
        End If


        ' The form closes after printing, so within this window the banners are added to the
        ' loaded text only once.
        Me.Close()
    End Sub



    Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Keys other than F4 and Escape fall into the empty Case Else and are ignored.
        Select Case e.KeyValue

            Case Keys.F4
                Imprimir()

            Case Keys.Escape
                EscapaVentana()


            Case Else

        End Select

    End Sub

    Private Sub TEXTBOX_NumTicket_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_NumTicket.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_NumTicket_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_NumTicket.KeyPress
        If e.KeyChar = vbCr Or e.KeyChar = vbLf Then
            ' A second Enter on the number already loaded prints instead of reading the file
            ' again.
            If TEXTBOX_NumTicket.Text = TicketCargado And TEXTBOX_Ticket.Text <> "" Then
                Imprimir()
                Exit Sub
            End If
            ' For number 15, this reads StartupPath\Tickets\Ticket15.tck. If the result is empty,
            ' TicketCargado is left unchanged, so the next Enter tries the load again.
            TEXTBOX_Ticket.Text = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\Tickets\Ticket" & TEXTBOX_NumTicket.Text & ".tck")

            If TEXTBOX_Ticket.Text <> "" Then
                TicketCargado = TEXTBOX_NumTicket.Text
            End If

        End If

    End Sub

    Private Sub TEXTBOX_NumTicket_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_NumTicket.TextChanged

    End Sub

    Private Sub Reimpresiones_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub Reimpresiones_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Both icon images are resolved relative to the application's startup folder.
        PICTURE_Imprimir.ImageLocation = Application.StartupPath & "\" & ConfiguracionIconos.IconoImprimir
        PICTURE_Cancelar.ImageLocation = Application.StartupPath & "\" & ConfiguracionIconos.IconoCancelar
    End Sub

    Private Sub FRAME_Imprimir_Enter(sender As System.Object, e As System.EventArgs) Handles FRAME_Imprimir.Enter

    End Sub

    Private Sub FRAME_Imprimir_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FRAME_Imprimir.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub PICTURE_Imprimir_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Imprimir.Click
        Imprimir()
    End Sub

    Private Sub PICTURE_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Cancelar.Click
        Me.Close()
    End Sub

    Private Sub FRAME_Cancelar_Enter(sender As System.Object, e As System.EventArgs) Handles FRAME_Cancelar.Enter

    End Sub

    Private Sub FRAME_Cancelar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FRAME_Cancelar.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Ticket_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Ticket.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Ticket_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Ticket.TextChanged

    End Sub
End Class
