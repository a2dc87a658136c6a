''' <summary>
''' Ticket cancellation. The number is typed and Enter shows StartupPath\Tickets\Ticket{n}.tck, as
''' Reimpresiones does. F4, or Enter again on the ticket shown, asks for confirmation and hands
''' the number to the "CANCELA TICKET" task of EsperaVenta through CajaControlV10.CancelaNumTicket.
''' </summary>
Public Class Cancelaciones
    ''' <summary>
    ''' Number of the ticket shown in TEXTBOX_Ticket, "" while none is shown. Only this number is
    ''' ever cancelled; editing TEXTBOX_NumTicket clears it together with the ticket text.
    ''' </summary>
    Public TicketCargado As String = ""

    Sub EscapaVentana()

        Me.Close()

    End Sub

    Sub CargarTicket()
        TicketCargado = ""
        TEXTBOX_Ticket.Text = ""

        ' Digits only, without leading zeros: the cancel task puts the number unquoted into the
        ' database update and as it is into the file names and the SlaveRemoteService argument,
        ' and passes it to an Integer parameter, hence at most 9 digits.
        Dim NumTicket As String = Trim(TEXTBOX_NumTicket.Text)
        If NumTicket = "" Or NumTicket Like "*[!0-9]*" Then
            Exit Sub
        End If
        NumTicket = NumTicket.TrimStart("0"c)
        If NumTicket = "" Or Len(NumTicket) > 9 Then
            Exit Sub
        End If

        TEXTBOX_Ticket.Text = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\Tickets\Ticket" & NumTicket & ".tck")

        If TEXTBOX_Ticket.Text <> "" Then
            TicketCargado = NumTicket
        Else
            MsgBox("No se encontró el Ticket " & NumTicket, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Sub CancelarTicket()

        ' Nothing is cancelled without a ticket shown.
        If TicketCargado = "" Or TEXTBOX_Ticket.Text = "" Then
            Exit Sub
        End If

        If MsgBox("¿Desea cancelar el Ticket " & TicketCargado & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        CajaControlV10.CancelaNumTicket = TicketCargado
        EsperaVenta.ExeTimer = "CANCELA TICKET"
        EsperaVenta.ShowDialog()

        ' The task shows its own error messages, and empties CancelaNumTicket when the database
        ' cancel fails.
        If EsperaVenta.EsperaTimerError = False And CajaControlV10.CancelaNumTicket <> "" Then
            MsgBox("Ticket " & TicketCargado & " cancelado.", MsgBoxStyle.Information)
        End If

        ' Closing keeps the same ticket from being cancelled twice.
        Me.Close()
    End Sub



    ''' <summary>
    ''' Shared by the form and its controls so F4 and Esc work wherever the focus is.
    ''' </summary>
    Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyValue

            Case Keys.F4
                CancelarTicket()

            Case Keys.Escape
                EscapaVentana()


            Case Else

        End Select

    End Sub

    Private Sub TEXTBOX_NumTicket_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_NumTicket.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_NumTicket_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_NumTicket.KeyPress
        ' Enter loads the ticket; Enter again on the ticket shown cancels it.
        If e.KeyChar = vbCr Or e.KeyChar = vbLf Then
            e.Handled = True
            If TicketCargado <> "" And TEXTBOX_Ticket.Text <> "" Then
                CancelarTicket()
            Else
                CargarTicket()
            End If
        End If

    End Sub

    Private Sub TEXTBOX_NumTicket_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_NumTicket.TextChanged
        ' A changed number no longer matches the ticket shown.
        TicketCargado = ""
        TEXTBOX_Ticket.Text = ""
    End Sub

    Private Sub Cancelaciones_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub Cancelaciones_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PICTURE_CancelarTicket.ImageLocation = Application.StartupPath & "\" & ConfiguracionIconos.IconoAplicar
        PICTURE_Cancelar.ImageLocation = Application.StartupPath & "\" & ConfiguracionIconos.IconoCancelar
    End Sub

    Private Sub FRAME_CancelarTicket_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FRAME_CancelarTicket.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub PICTURE_CancelarTicket_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_CancelarTicket.Click
        CancelarTicket()
    End Sub

    Private Sub PICTURE_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Cancelar.Click
        Me.Close()
    End Sub

    Private Sub FRAME_Cancelar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FRAME_Cancelar.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Ticket_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Ticket.KeyDown
        KeyDownPress(e)
    End Sub
End Class
