''' <summary>
''' Edits or deletes one line of the temporary pre-order table PREORDEN_TEMP, picked by the NUM
''' shown in CajaV10.LABEL_Num. On load it reads that row into the text boxes, or warns and closes
''' if there is no match. The form's KeyDown and most text boxes' KeyDown handlers all go through
''' KeyDownPress. There, Enter applies the edit and closes, Escape closes, Delete removes the line,
''' F6 asks for a quantity, and plus or minus step it. After each change CajaV10 refreshes its
''' pre-order grid, total to pay and item count, so CajaV10 must be loaded with LABEL_Num set before
''' this form opens.
''' </summary>
Public Class EdicionRegistroVenta
    Public NumRegistroEditar As Integer = 0

    Public Sub EliminarRegistro()

        If MsgBox("¿Desea elimnar este registro?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If EliminaRegistro_PREORDEN_TEMP(CajaV10.LABEL_Num.Text) Then
                'Actualizo 
                CajaV10.ActuTablaPreorden()
                CajaV10.ActuTotalPagar()
                CajaV10.ActuTotalArticulos()
                MsgBox("Registro Eliminado Correctamente", MsgBoxStyle.Information)

            End If
            ' The form closes whenever the user answered Yes, even if the delete returned False
            ' and nothing was refreshed.
            Me.Close()
        End If
    End Sub

    Public Sub Aplicar()
        ' The amount is recomputed here rather than taken from TEXTBOX_Importe: Val(quantity)
        ' times Val(final price), rounded to two places. For example, "3" and "12.50" give 37.5.
        ' Val reads only a leading number, so non-numeric text counts as 0.
        If EditaTabla_PREORDEN_TEMP(Val(Trim(CajaV10.LABEL_Num.Text)), Trim(TEXTBOX_Cantidad.Text), Trim(TEXTBOX_Precio.Text), Trim(TEXTBOX_PrecioFinal.Text), ContableControlV10.RedondearPrecio(Val(Trim(TEXTBOX_Cantidad.Text)) * Val(Trim(TEXTBOX_PrecioFinal.Text)), 2)) Then
            MsgBox("Producto Editado con éxito", MsgBoxStyle.Information)
        End If
        ' The table, total and item count are refreshed even when the edit returns False.
        CajaV10.ActuTablaPreorden()
        CajaV10.ActuTotalPagar()
        CajaV10.ActuTotalArticulos()
    End Sub

    Public Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyValue
            Case Keys.Enter
                ' Enter saves and closes, while the Aplicar picture saves but leaves the form
                ' open.
                Aplicar()
                Me.Close()

            Case Keys.Escape
                Me.Close()

            Case Keys.Delete
                EliminarRegistro()

            Case Keys.F4, Keys.F5

            Case Keys.F6
                'Escribe Cantidad
                Dim NuevoValor As String

                NuevoValor = InputBox("Escriba la Cantidad:", "Editar Cantidad")

                ' Cancelling the InputBox returns an empty string, whose Val is 0, so cancel, 0 or
                ' non-numeric text all leave the quantity unchanged.
                If Val(Trim(NuevoValor)) = 0 Then
                    Exit Sub
                End If

                If Trim(NuevoValor) <> "" Or Val(Trim(NuevoValor)) <> 0 Then
                    ' The raw entry is stored, not its Val. So "5 pz" appears as typed, and
                    ' Aplicar later reads it as 5.
                    TEXTBOX_Cantidad.Text = NuevoValor
                End If

            Case Keys.Oemplus 'Las teclas suma
                ' Val turns "2.5" into 2.5, giving 3.5, which is converted back to text.
                TEXTBOX_Cantidad.Text = Val(TEXTBOX_Cantidad.Text) + 1

            Case Keys.OemMinus 'Las teclas resta
                ' Only an exact 0 stops the decrement, so 0.5 still drops to -0.5.
                If Val(TEXTBOX_Cantidad.Text) = 0 Then
                    Exit Sub
                End If
                TEXTBOX_Cantidad.Text = Val(TEXTBOX_Cantidad.Text) - 1
        End Select
    End Sub

    Private Sub EdicionRegistroVenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyDownPress(e)
    End Sub



    Private Sub EdicionRegistroVenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DT As DataTable = New DataTable

        AC_TMP.AbrirConexion(ConexionAccessTMP)
        ' The label text passes through Val and CInt, so only a number reaches the query, and a
        ' blank label looks up NUM=0.
        DT = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP WHERE NUM=" & CInt(Val(Trim(CajaV10.LABEL_Num.Text))))

        If DT.Rows.Count > 0 Then

            TEXTBOX_SKU.Text = Trim(DT.Rows(0).Item("ARTICULO_ID"))
            TEXTBOX_Cantidad.Text = Trim(DT.Rows(0).Item("CANTIDAD"))
            TEXTBOX_Descripcion.Text = Trim(DT.Rows(0).Item("DESCRIPCION"))
            TEXTBOX_Precio.Text = Trim(DT.Rows(0).Item("PRECIO_NORMAL"))
            TEXTBOX_PrecioFinal.Text = Trim(DT.Rows(0).Item("PRECIO_FINAL"))
            TEXTBOX_Importe.Text = Trim(DT.Rows(0).Item("IMPORTE"))

        Else

            MsgBox("No se encontró el produto en la lista", MsgBoxStyle.Exclamation)
            Me.Close()
        End If

        ' Me.Close inside Load does not end this handler, so the connection is closed on both
        ' branches.
        AC_TMP.CerrarConexion()
    End Sub


    ''' <summary>
    ''' Routing each box's KeyDown to KeyDownPress keeps the shortcuts working whichever box has
    ''' focus.
    ''' </summary>
    Private Sub TEXTBOX_Cantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Cantidad.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Cantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Cantidad.TextChanged

    End Sub

    Private Sub TEXTBOX_SKU_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_SKU.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_SKU_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_SKU.TextChanged

    End Sub

    Private Sub TEXTBOX_Descripcion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Descripcion.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Descripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Descripcion.TextChanged

    End Sub

    Private Sub TEXTBOX_Precio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Precio.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Precio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Precio.KeyPress


    End Sub

    Private Sub TEXTBOX_Precio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Precio.TextChanged

    End Sub

    Private Sub TEXTBOX_Importe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Importe.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Importe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Importe.TextChanged

    End Sub

    Private Sub PICTURE_Aplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Aplicar.Click
        Aplicar()
    End Sub

    Private Sub PICTURE_Suma1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Suma1.Click
        ' Same step as the plus key in KeyDownPress.
        TEXTBOX_Cantidad.Text = Val(TEXTBOX_Cantidad.Text) + 1
    End Sub

    Private Sub PICTURE_Resta1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Resta1.Click
        ' Same zero guard as the minus key, so a quantity of exactly 0 never goes negative.
        If Val(TEXTBOX_Cantidad.Text) = 0 Then
            Exit Sub
        End If
        TEXTBOX_Cantidad.Text = Val(TEXTBOX_Cantidad.Text) - 1
    End Sub
End Class
