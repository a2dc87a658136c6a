Public Class BuscarProducto
    ''' <summary>
    ''' Row index of the chosen product, held as text. "" or a negative value means nothing is chosen.
    ''' </summary>
    Dim DatosLectura As String

    ''''''''''''''''''-Eventos formularios''''''''''''''''''''''''''''''''''''''
    Private Sub TEXTBOX_ClaveProducto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_ClaveProducto.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                ' A code read or typed in the box goes in with Enter when it matched something: the
                ' current row of the grid is the first match. An empty box applies nothing.
                e.SuppressKeyPress = True
                If Trim(TEXTBOX_ClaveProducto.Text) <> "" AndAlso DATAGRID_Producto.CurrentRow IsNot Nothing Then
                    DatosLectura = DATAGRID_Producto.CurrentRow.Index
                    AplicarProductoEncontrado()
                End If
            Case Keys.Down
                ' Moves to the grid so the list can be walked with the arrows and picked with Enter.
                e.Handled = True
                DATAGRID_Producto.Focus()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub TEXTBOX_ClaveProducto_TextChanged(sender As Object, e As EventArgs) Handles TEXTBOX_ClaveProducto.TextChanged
        FiltrarProductos()
    End Sub

    ''' <summary>
    ''' Fills the grid with the catalogue rows (DtDatosInventarioDetalle, read from
    ''' Data\ProductosDetalle.xml) whose chosen column holds the typed text anywhere.
    ''' </summary>
    Private Sub FiltrarProductos()
        Try
            ' Only these fixed column names reach the filter; any other combo text searches by
            ' DESCRIPCION.
            Dim Campo As String
            Select Case UCase(Trim(COMBO_CampoBusqueda.Text))
                Case "CODIGO_BARRA"
                    Campo = "CODIGO_BARRA"
                Case "ARTICULO_ID"
                    Campo = "ARTICULO_ID"
                Case Else
                    Campo = "DESCRIPCION"
            End Select
            ' Empty text gives like '%%', which matches every row. SelectDataTable returns an empty
            ' table when the filter fails, for example when the catalogue has no such column.
            DATAGRID_Producto.DataSource = SelectDataTable(DtDatosInventarioDetalle, "[" & Campo & "] like '%" & TextoLike(TEXTBOX_ClaveProducto.Text) & "%'", "")

            ' Only the columns the cashier needs are shown; a column the catalogue lacks is skipped.
            Dim ColumnasVisibles() As String = {"ARTICULO_ID", "CODIGO_BARRA", "DESCRIPCION", "UNIDAD", "PRECIO"}
            For I = 0 To DATAGRID_Producto.Columns.Count - 1
                DATAGRID_Producto.Columns(I).Visible = ColumnasVisibles.Contains(UCase(DATAGRID_Producto.Columns(I).Name))
            Next
            ' Hiding the column that held the current cell can leave the grid with no current row,
            ' so the first match is made current: Enter in the box then applies it.
            Try
                If DATAGRID_Producto.Rows.Count > 0 AndAlso DATAGRID_Producto.Columns.Contains("CODIGO_BARRA") Then
                    DATAGRID_Producto.CurrentCell = DATAGRID_Producto.Rows(0).Cells("CODIGO_BARRA")
                End If
            Catch ex As Exception
            End Try
            If DATAGRID_Producto.Columns.Contains("DESCRIPCION") Then
                DATAGRID_Producto.Columns.Item("DESCRIPCION").Width = 350
            End If
            If DATAGRID_Producto.Columns.Contains("CODIGO_BARRA") Then
                DATAGRID_Producto.Columns.Item("CODIGO_BARRA").Width = 130
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BuscarProducto_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub BuscarProducto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DATAGRID_Producto.DataSource = Nothing
        DatosLectura = ""
        ' Setting a different value first makes the next line raise TextChanged even when the box
        ' is already empty, so the grid opens with the whole catalogue listed.
        TEXTBOX_ClaveProducto.Text = "X"
        TEXTBOX_ClaveProducto.Text = ""
        TEXTBOX_ClaveProducto.Select()
    End Sub

    Private Sub BOTON_Cancelar_Click(sender As Object, e As EventArgs) Handles BOTON_Cancelar.Click
        Me.Close()
    End Sub

    Private Sub DATAGRID_Producto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DATAGRID_Producto.CellClick
        Try
            ' A header click gives RowIndex -1, which Apply treats as no selection.
            DatosLectura = e.RowIndex
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BOTON_Aplicar_Click(sender As Object, e As EventArgs) Handles BOTON_Aplicar.Click
        AplicarProductoEncontrado()
    End Sub

    ''' <summary>
    ''' Puts the chosen product into the sale the same way a scan does: its CODIGO_BARRA becomes the
    ''' till's read buffer and a carriage return is sent.
    ''' </summary>
    Private Sub AplicarProductoEncontrado()
        If DatosLectura = "" OrElse Val(DatosLectura) < 0 OrElse Val(DatosLectura) >= DATAGRID_Producto.Rows.Count Then
            MsgBox("Debe Seleccionar un registro")
            Exit Sub
        End If

        Dim CodigoBarra As String
        CodigoBarra = Trim(DATAGRID_Producto.Rows(Val(DatosLectura)).Cells("CODIGO_BARRA").Value & "")
        ' GrabaDato ignores an empty buffer, so a product without a code could never be added.
        If CodigoBarra = "" Then
            MsgBox("El producto seleccionado no tiene codigo de barras.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' DatosLectura must be set before GrabaDato runs.
        CajaV10.DatosLectura = CodigoBarra
        CajaV10.GrabaDato(vbCr)

        Me.Close()
    End Sub

    Private Sub DATAGRID_Producto_KeyDown(sender As Object, e As KeyEventArgs) Handles DATAGRID_Producto.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                ' Suppressed so the grid does not move to the next row and no Enter reaches the till.
                e.SuppressKeyPress = True
                Try
                    ' CurrentRow is Nothing on an empty grid; the exception is swallowed and
                    ' nothing is applied.
                    DatosLectura = DATAGRID_Producto.CurrentRow.Index
                    AplicarProductoEncontrado()
                Catch ex As Exception
                End Try
            Case Keys.Delete
                DatosLectura = -1
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub DATAGRID_Producto_SelectionChanged(sender As Object, e As EventArgs) Handles DATAGRID_Producto.SelectionChanged
        Try
            DatosLectura = DATAGRID_Producto.CurrentRow.Index
        Catch ex As Exception
            DatosLectura = -1
        End Try

        ' Cells of several rows count as an ambiguous choice, so the selection is cleared.
        If DATAGRID_Producto.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Distinct().Count() > 1 Then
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
            FiltrarProductos()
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
