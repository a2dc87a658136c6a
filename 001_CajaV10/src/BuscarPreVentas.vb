Public Class BuscarPreVentas
    ''' <summary>
    ''' Row index of the chosen pre-sale, held as text. "" or a negative value means nothing is chosen.
    ''' </summary>
    Dim DatosLectura As String

    ''''''''''''''''''-Eventos formularios''''''''''''''''''''''''''''''''''''''
    Private Sub TEXTBOX_ClavePreventa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_ClavePreventa.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                ' A folio or name typed in the box is applied with Enter when it matched something: the
                ' current row of the grid is the first match. An empty box applies nothing.
                e.SuppressKeyPress = True
                If Trim(TEXTBOX_ClavePreventa.Text) <> "" AndAlso DATAGRID_PreVenta.CurrentRow IsNot Nothing Then
                    DatosLectura = DATAGRID_PreVenta.CurrentRow.Index
                    AplicarPreVentaEncontrada()
                End If
            Case Keys.Down
                ' Moves to the grid so the list can be walked with the arrows and picked with Enter.
                e.Handled = True
                DATAGRID_PreVenta.Focus()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub TEXTBOX_ClavePreventa_TextChanged(sender As Object, e As EventArgs) Handles TEXTBOX_ClavePreventa.TextChanged
        FiltrarPreVentas()
    End Sub

    ''' <summary>
    ''' Lists the saved pre-sales of PREVENTA_CONTROL (DB_PDV) whose chosen column holds the typed
    ''' text anywhere.
    ''' </summary>
    Private Sub FiltrarPreVentas()
        Try
            Dim Lector As New DataTable
            ' Only these two fixed column names reach the query; any other combo text searches by
            ' NOMBRE.
            Dim Campo As String = If(UCase(Trim(COMBO_CampoBusqueda.Text)) = "PREVENTA_ID", "PREVENTA_ID", "NOMBRE")
            ' Doubling single quotes keeps the typed text inside the literal. Empty text gives
            ' LIKE '%%', which matches every row.
            Lector = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM PREVENTA_CONTROL WHERE " + Campo + " LIKE '%" + Replace(TEXTBOX_ClavePreventa.Text, "'", "''") + "%' ORDER BY PREVENTA_ID")
            ' QueryExe gives Nothing when the query fails, and has already reported it.
            DATAGRID_PreVenta.DataSource = Lector
            If Lector Is Nothing Then
                Exit Sub
            End If

            ' CLAVE is always "0" in the saved rows, so it is not shown.
            If DATAGRID_PreVenta.Columns.Contains("CLAVE") Then
                DATAGRID_PreVenta.Columns.Item("CLAVE").Visible = False
            End If
            If DATAGRID_PreVenta.Columns.Contains("NOMBRE") Then
                DATAGRID_PreVenta.Columns.Item("NOMBRE").Width = 450
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BuscarPreVentas_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub BuscarPreVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DATAGRID_PreVenta.DataSource = Nothing
        DatosLectura = ""
        ' Setting a different value first makes the next line raise TextChanged even when the box
        ' is already empty, so the grid opens with every saved pre-sale listed.
        TEXTBOX_ClavePreventa.Text = "X"
        TEXTBOX_ClavePreventa.Text = ""
        TEXTBOX_ClavePreventa.Select()
    End Sub

    Private Sub BOTON_Cancelar_Click(sender As Object, e As EventArgs) Handles BOTON_Cancelar.Click
        Me.Close()
    End Sub

    Private Sub DATAGRID_PreVenta_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DATAGRID_PreVenta.CellClick
        Try
            ' A header click gives RowIndex -1, which Apply treats as no selection.
            DatosLectura = e.RowIndex
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BOTON_Aplicar_Click(sender As Object, e As EventArgs) Handles BOTON_Aplicar.Click
        AplicarPreVentaEncontrada()
    End Sub

    ''' <summary>
    ''' Hands the chosen PREVENTA_ID back to the till, which opens Data\PreVentas\&lt;id&gt;.xml. Closing
    ''' without choosing leaves CajaV10.DatosPreventa at 0.
    ''' </summary>
    Private Sub AplicarPreVentaEncontrada()
        If DatosLectura = "" OrElse Val(DatosLectura) < 0 OrElse Val(DatosLectura) >= DATAGRID_PreVenta.Rows.Count Then
            MsgBox("Debe Seleccionar un registro")
        Else
            CajaV10.DatosPreventa = Val(DATAGRID_PreVenta.Rows(Val(DatosLectura)).Cells("PREVENTA_ID").Value & "")

            Me.Close()
        End If
    End Sub

    Private Sub DATAGRID_PreVenta_KeyDown(sender As Object, e As KeyEventArgs) Handles DATAGRID_PreVenta.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                ' Suppressed so the grid does not move to the next row and no Enter reaches the till.
                e.SuppressKeyPress = True
                Try
                    ' CurrentRow is Nothing on an empty grid; the exception is swallowed and
                    ' nothing is applied.
                    DatosLectura = DATAGRID_PreVenta.CurrentRow.Index
                    AplicarPreVentaEncontrada()
                Catch ex As Exception
                End Try
            Case Keys.Delete
                DatosLectura = -1
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub DATAGRID_PreVenta_SelectionChanged(sender As Object, e As EventArgs) Handles DATAGRID_PreVenta.SelectionChanged
        Try
            DatosLectura = DATAGRID_PreVenta.CurrentRow.Index
        Catch ex As Exception
            DatosLectura = -1
        End Try

        ' Cells of several rows count as an ambiguous choice, so the selection is cleared.
        If DATAGRID_PreVenta.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Distinct().Count() > 1 Then
            MsgBox("No puede tener seleccionados varios registros.")
            DatosLectura = -1
        End If
    End Sub

    Private Sub COMBO_CampoBusqueda_KeyDown(sender As Object, e As KeyEventArgs) Handles COMBO_CampoBusqueda.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub COMBO_CampoBusqueda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles COMBO_CampoBusqueda.SelectedIndexChanged
        ' Changing the column searches again with the text already typed. The designer sets the
        ' combo text before the form is shown, and the first search is left to Load.
        If Me.Visible Then
            FiltrarPreVentas()
        End If
    End Sub

    Private Sub BOTON_Aplicar_KeyDown(sender As Object, e As KeyEventArgs) Handles BOTON_Aplicar.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub BOTON_Cancelar_KeyDown(sender As Object, e As KeyEventArgs) Handles BOTON_Cancelar.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
