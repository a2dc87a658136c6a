''' <summary>
''' Lets the user pick an item from CajaV10's DATAGRID_Preorden and type a new quantity for it. On
''' load the list gets each grid row's DESCRIPCION in order, so a list index is also a grid row
''' index. Choosing a row, by click or by arrow key, copies its CANTIDAD into LABEL_Cantidad and
''' sets CantidadReset. Digit keys then build the new quantity, Enter applies it through Aplicar and
''' closes the form, and Escape closes it without applying.
''' </summary>
Public Class EditaCantidadPersonalizada
    Public ActuCantidad As Boolean = False
    Public CantidadReset As Boolean = True
    ''' <summary>
    ''' Backspace drops the last character. Arrow keys only set ActuCantidad so that the
    ''' SelectedIndexChanged handler can reload the quantity. Delete and F4 to F6 are ignored.
    ''' </summary>
    Public Sub KeyDownPress(ByVal e As KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Back
                ' The length check keeps Mid from being asked for a negative length on an empty
                ' label. For example, "125" becomes "12".
                If LABEL_Cantidad.Text.Length > 0 Then
                    LABEL_Cantidad.Text = Mid(LABEL_Cantidad.Text, 1, LABEL_Cantidad.Text.Length - 1)
                End If
            Case Keys.Enter
                Aplicar()
                Me.Close()
            Case Keys.Escape
                Me.Close()
            Case Keys.Up
                ActuCantidad = True
            Case Keys.Down
                ActuCantidad = True
            Case Keys.Left
                ActuCantidad = True
            Case Keys.Right
                ActuCantidad = True
            Case Keys.Delete
            Case Keys.F4 'VALES
            Case Keys.F5 'HISTORIAL
            Case Keys.F6 'HISTORIAL
            Case Else
                ' Only Keys.D0 to Keys.D9 pass, and Chr turns them into digits 0 to 9.
                If e.KeyValue < Keys.D0 Or e.KeyValue > Keys.D9 Then
                    Exit Sub
                End If
                ' The first digit after a row is loaded replaces the shown quantity. For example,
                ' with "3" shown, typing 7 then 5 gives "7" and then "75".
                If CantidadReset Then
                    CantidadReset = False
                    LABEL_Cantidad.Text = Chr(e.KeyValue)
                Else
                    LABEL_Cantidad.Text = LABEL_Cantidad.Text & Chr(e.KeyValue)
                End If

        End Select

    End Sub
    Public Sub Aplicar()
        ' Nothing is applied when no row is selected.
        If LIST_DescripcionesArticulos.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' The selected row's NUM is put into CajaV10.LABEL_Num before the typed text is passed to
        ' EditaCantidad.
        CajaV10.LABEL_Num.Text = Trim(CajaV10.DATAGRID_Preorden.Rows(LIST_DescripcionesArticulos.SelectedIndex).Cells("NUM").Value)
        CajaV10.EditaCantidad(LABEL_Cantidad.Text)
    End Sub

    Private Sub EditaCantidadPersonalizada_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub EditaCantidadPersonalizada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LIST_DescripcionesArticulos.Items.Clear()
        For I = 0 To CajaV10.DATAGRID_Preorden.RowCount - 1
            LIST_DescripcionesArticulos.Items.Add(Trim(CajaV10.DATAGRID_Preorden.Rows(I).Cells("DESCRIPCION").Value))
        Next
    End Sub

    Private Sub LIST_DescripcionesArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LIST_DescripcionesArticulos.Click

        ' A click on empty space leaves SelectedIndex at -1, so no row is read.
        If LIST_DescripcionesArticulos.SelectedIndex >= 0 Then
            LABEL_Cantidad.Text = Trim(CajaV10.DATAGRID_Preorden.Rows(LIST_DescripcionesArticulos.SelectedIndex).Cells("CANTIDAD").Value)
            CantidadReset = True
        End If
    End Sub

    Private Sub LIST_DescripcionesArticulos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LIST_DescripcionesArticulos.KeyDown

    End Sub

    Private Sub LIST_DescripcionesArticulos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LIST_DescripcionesArticulos.SelectedIndexChanged
        ' Only changes from an arrow key set ActuCantidad and reload the quantity (a click reloads it
        ' in the Click handler); the flag is cleared after every change.
        If ActuCantidad Then
            LABEL_Cantidad.Text = Trim(CajaV10.DATAGRID_Preorden.Rows(LIST_DescripcionesArticulos.SelectedIndex).Cells("CANTIDAD").Value)
            CantidadReset = True
        End If
        ActuCantidad = False

    End Sub
End Class
