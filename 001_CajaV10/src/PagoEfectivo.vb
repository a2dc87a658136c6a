''' <summary>
''' Cash-payment dialog: on load it shows the amount due from CajaControlV10.TotalPagar, recomputes
''' the balance as the amount received is typed, and on apply keeps the typed text in
''' EfectivoRecibido before closing.
''' </summary>
Public Class PagoEfectivo

    ''' <summary>
    ''' Holds the raw typed text, not a number, and is set only by the apply button.
    ''' </summary>
    Public EfectivoRecibido As String

    Private Sub PICTURE_Escapar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Escapar.Click
        Close()
    End Sub

    Private Sub TEXTBOX_TotalRecibido_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_TotalRecibido.TextChanged

        Try

            If TEXTBOX_TotalRecibido.Text = "" Then
                LABEL_TotalPagar.Text = CDbl(CajaControlV10.TotalPagar)
                Exit Sub
            End If


            ' Subtraction converts the text implicitly, and non-numeric input throws into the
            ' Catch. Example: due 100, received 150 gives -50, shown as "Cambio= $" 50.
            LABEL_TotalPagar.Text = CajaControlV10.TotalPagar - TEXTBOX_TotalRecibido.Text

            If LABEL_TotalPagar.Text < 0 Then
                LABAL_TotalText.Text = "  Cambio= $"
                LABEL_TotalPagar.Text = Math.Abs(CDbl(LABEL_TotalPagar.Text))
            Else
                LABAL_TotalText.Text = "Faltante= $"
            End If


        Catch ex As Exception
            ' Clearing the box raises TextChanged again, whose empty branch restores the full
            ' amount due.
            TEXTBOX_TotalRecibido.Text = ""
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub PagoEfectivo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LABEL_Total.Text = "Total= $ " + CajaControlV10.TotalPagar
        TEXTBOX_TotalRecibido.Text = ""
        LABEL_TotalPagar.Text = CajaControlV10.TotalPagar
    End Sub

    Private Sub PICTURE_Aplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Aplicar.Click
        EfectivoRecibido = TEXTBOX_TotalRecibido.Text
        Close()
    End Sub
End Class
