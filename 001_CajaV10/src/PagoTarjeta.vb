' Takes a card payment for the pending sale: it checks that a bank authorization code was entered
' and that the amount received equals the shared TotalPagar, then registers the sale and stores
' the authorization. It builds a plain-text ticket from header and footer files plus the preorder
' rows, saves it, prints and cuts each copy and opens the cash drawer. Finally it clears the
' shared preorder table and totals on the main CajaV10 form. Load fills the labels, and the
' TextChanged handler keeps the remaining or change amount current before Apply reads it.
Imports EvvaRia

Public Class PagoTarjeta


    Private Sub PICTURE_Escapar_Click(sender As Object, e As EventArgs) Handles PICTURE_Escapar.Click
        Me.Close()
    End Sub

    Private Sub PICTURE_Aplicar_Click(sender As Object, e As EventArgs) Handles PICTURE_Aplicar.Click
        If TEXTBOX_Autorizacion.Text = "" Then
            MsgBox("Debe Capturar una Autorización Bancaria del ticket emitido por la terminal")
        Else
            Dim IDVenta As Integer = 0
            ' The printer name comes from a text file next to the executable and is passed to
            ' every print, cut and drawer call below.
            Dim NamePrint As String = RecortaTXT(AbrirFileTxt(Application.StartupPath & "\RutaPrinter.txt"), True, True)
            Dim dtPreordenLocal As DataTable
            Dim TextEncabezado As String = AbrirFileTxt(Application.StartupPath & "\EncabezadoTicket.txt")
            Dim TextPiedeTicket As String = AbrirFileTxt(Application.StartupPath & "\PieDeTicket.txt")
            Dim Ticket As String = ""
            Dim TotalRecibido As String = TEXTBOX_TotalRecibido.Text
            Dim CanTotalPagar As String = LABEL_TotalPagar.Text
            Dim DescuentoTotal As String = "0"
            dtPreordenLocal = New DataTable
            ' A second read of PREORDEN_TEMP, used only for PRECIO_NORMAL; it is matched by row
            ' index to DtPreordenTemp, so both tables must list the same rows in the same order.
            dtPreordenLocal = DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")

            If Val(TotalPagar) - Val(TEXTBOX_TotalRecibido.Text) <= 0 Then 'si el total a pagar es 0 o negativo
                ' Only an exact match gets past here: with a total of 150, receiving 150 proceeds,
                ' 160 is rejected here, and 140 goes to the Else branch below.
                If Val(TEXTBOX_TotalRecibido.Text) > Val(TotalPagar) Then
                    MsgBox("El monto capturado es mayor al Total a pagar. Si se ha cobrado al cliente un monto equivocado, debe cancelar el movimiento. y volver a cobrar el monto. Si tiene dudas, le recomendamos llamar a sistemas.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' The returned sale ID is also the ticket number; if it is 0, nothing is recorded
                ' or printed and the form stays open.
                IDVenta = RegistrarVenta("TARJETA", "PESOS MEXICANOS", "PESOS MEXICANOS", "1", TotalPagar)
                If IDVenta <> 0 Then
                    'insertar en la tabla de autorizaciones
                    DataBaseControl.InsertaTabla_AUTORIZACIONES_TARJETA(NumOrden, "TARJETA", TEXTBOX_Autorizacion.Text, TEXTBOX_TotalRecibido.Text, 1)
                    '*********************************************************************************************************************************
                    'A1
                    Ticket = Ticket & TextEncabezado & vbNewLine & vbNewLine 'Se genera el Encabezado del Ticket
                    'A2
                    Ticket = Ticket & "Fecha: " & FechaSistema & "   Hora:" & Replace(TimeString, "-", ":") & vbNewLine
                    'A3
                    If Val(UnidadNegocio) = 0 Or (Val(Canal) = 0) Or (Val(Sucursal) = 0) Then
                        ' If any one of the three values is zero or not numeric, all three print
                        ' as 1.
                        Ticket = Ticket & "Negocio: " & 1 & "     Canal: " & 1 & "     Sucursal:" & 1 & vbNewLine
                    Else
                        Ticket = Ticket & "Negocio: " & UnidadNegocio & "     Canal: " & Canal & "     Sucursal:" & Sucursal & vbNewLine
                    End If
                    'A4
                    If Val(Caja) = 0 Then
                        ' This writes 1 back into the shared Caja value, not just into the ticket
                        ' text.
                        Caja = 1
                    End If
                    Ticket = Ticket & "Caja: " & Caja & "     Ticket: " & IDVenta & "     Orden:" & NumOrden & vbNewLine & vbNewLine
                    'A5
                    Ticket = Ticket & "Detalle:" & vbNewLine
                    Ticket = Ticket & "******************************************" & vbNewLine

                    'cuerpo de la venta
                    For i As Integer = 0 To DataBaseControl.DtPreordenTemp.Rows.Count - 1
                        'AJUSTA(CADENA,ANCHOMAX,ALINEAR)
                        Ticket = Ticket & AjustaBloque(Trim(DataBaseControl.DtPreordenTemp.Rows(i).Item("ARTICULO_ID")), 20, AlineacionText.Izquierda) & AjustaBloque(Trim(DataBaseControl.DtPreordenTemp.Rows(i).Item("CANTIDAD")), 4, AlineacionText.Izquierda) &
                            AjustaBloque(Trim(DataBaseControl.DtPreordenTemp.Rows(i).Item("UNIDAD")), 10, AlineacionText.Izquierda) & "$" & AjustaBloque(Trim(DataBaseControl.DtPreordenTemp.Rows(i).Item("IMPORTE")), 10, AlineacionText.Izquierda)
                        ' Each item takes two ticket lines: the code, quantity, unit and amount,
                        ' then the description.
                        Ticket = Ticket & AjustaBloque(Trim(DataBaseControl.DtPreordenTemp.Rows(i).Item("DESCRIPCION")), 30, AlineacionText.Izquierda) & vbNewLine
                        If CDbl(Trim(DataBaseControl.DtPreordenTemp.Rows(i).Item("PRECIO_FINAL"))) <> CDbl(Trim(dtPreordenLocal.Rows(i).Item("PRECIO_NORMAL"))) Then
                            ' The per-line discount is normal price minus final price, e.g. 100 −
                            ' 85 gives "(Incluye Descuento de $15)".
                            Ticket = Ticket & AjustaBloque("(Incluye Descuento de $" & (Trim(dtPreordenLocal.Rows(i).Item("PRECIO_NORMAL")) - Trim(DataBaseControl.DtPreordenTemp.Rows(i).Item("PRECIO_FINAL"))) & ")", 30, AlineacionText.Izquierda) & vbNewLine
                        End If
                        ' Despite its name, the loop adds up normal prices here; the discount only
                        ' comes out after subtracting the total below.
                        DescuentoTotal = CDbl(DescuentoTotal) + CDbl(Trim(dtPreordenLocal.Rows(i).Item("PRECIO_NORMAL")))
                    Next
                    ' With normal prices 100 and 50 and a total of 135, this gives a total
                    ' discount of 15. It is rounded to 2 decimals so small floating-point
                    ' differences do not print.
                    DescuentoTotal = DescuentoTotal - TotalPagar
                    DescuentoTotal = RedondearDecimales(DescuentoTotal, 2)
                    Ticket = Ticket & "                            Total=$" & TotalPagar & vbNewLine
                    If DescuentoTotal <> 0 Then
                        Ticket = Ticket & "Descuento Total=$" & DescuentoTotal & " (Incluido)" & vbNewLine
                    End If
                    Ticket = Ticket & "******************************************" & vbNewLine
                    Ticket = Ticket & "                 Pago con Tarjeta=$" & TotalRecibido & vbNewLine
                    ' The change printed is the label text read before any printing. Overpayment
                    ' was already rejected, so this is the remainder set by the TextChanged
                    ' handler, e.g. "0" when the amount equals the total.
                    Ticket = Ticket & "                        Su Cambio=$" & CanTotalPagar & vbNewLine
                    Ticket = Ticket & vbNewLine & TextPiedeTicket

                    '*********************************************************************************************************************************
                    CreaArchivo(Application.StartupPath & "\Tickets\Ticket" & IDVenta & ".tck", Ticket, False)
                    ' A missing, empty or non-numeric copies file gives 0, which falls back to 2
                    ' copies.
                    Dim NumCopies As Integer = Val(AbrirFileTxt(Application.StartupPath & "\CopiasTicket.txt"))
                    If NumCopies = 0 Then
                        NumCopies = 2
                    End If

                    ' Each copy is cut after printing, but the drawer opens only once after all
                    ' copies.
                    For m As Integer = 1 To NumCopies
                        ImprimirTextoMiniPrinterV10(Ticket, NamePrint, "EPSON")
                        CortarPapelMiniPrinterV10(NamePrint, "EPSON")

                    Next
                    AbrirCajonMiniPrinterV10(NamePrint, "EPSON")

                    ' The shared total is cleared so the next sale starts from zero.
                    TotalPagar = 0

                    My.Forms.CajaV10.LABEL_TotalPagar.Text = "0.00"
                    'Borrar y recrear la Tabla Temporal de la preventa
                    DataBaseControl.BorrarTabla_PREORDEN_TEMP()
                    DataBaseControl.CrearTabla_PREORDEN_TEMP()

                    DataBaseControl.DtPreordenTemp = DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
                    My.Forms.CajaV10.DATAGRID_Preorden.DataSource = DataBaseControl.DtPreordenTemp
                    CobrarVenta.TIMER_Cerrar.Enabled = True
                    Me.Close()

                End If

            Else
                ' Choosing Yes returns and leaves this form open for a new amount. Choosing No
                ' gives up on the sale and closes the form through the same timer and close used
                ' after a successful sale.
                If MsgBox("La cantidad Capturada es menor al total de la compra. ¿Desea Cancelar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Exit Sub
                Else
                    MsgBox("No puede realizar la venta", MsgBoxStyle.Exclamation)
                    CobrarVenta.TIMER_Cerrar.Enabled = True
                    Me.Close()
                End If
            End If
        End If
    End Sub

    Private Sub TEXTBOX_Autorizacion_TextChanged(sender As Object, e As EventArgs) Handles TEXTBOX_Autorizacion.TextChanged

    End Sub

    Private Sub TEXTBOX_TotalRecibido_TextChanged(sender As Object, e As EventArgs) Handles TEXTBOX_TotalRecibido.TextChanged
        Try

            If TEXTBOX_TotalRecibido.Text = "" Then
                LABEL_TotalPagar.Text = CDbl(TotalPagar)
            Else
                ' Text is converted implicitly. A total of 150 with 200 received gives −50, shown
                ' as "Cambio" 50; with 100 received it shows "Faltante" 50.
                LABEL_TotalPagar.Text = TotalPagar - TEXTBOX_TotalRecibido.Text
                If LABEL_TotalPagar.Text < 0 Then
                    LABAL_TotalText.Text = "  Cambio= $"
                    LABEL_TotalPagar.Text = Math.Abs(CDbl(LABEL_TotalPagar.Text))
                Else
                    LABAL_TotalText.Text = "Faltante= $"
                End If
            End If
        Catch ex As Exception
            ' Non-numeric input throws on conversion. Clearing the box fires this handler again
            ' through the empty branch, which resets the label to the full total.
            TEXTBOX_TotalRecibido.Text = ""
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PagoTarjeta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The labels are filled from the shared TotalPagar each time the form opens, before any
        ' amount is typed.
        LABEL_Total.Text = "Total= $ " & TotalPagar
        TEXTBOX_TotalRecibido.Text = ""
        LABEL_TotalPagar.Text = TotalPagar

    End Sub
End Class
