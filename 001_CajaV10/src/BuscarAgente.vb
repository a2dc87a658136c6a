''' <summary>
''' Agent search dialog. Each edit of the text box queries REGISTRO_AGENTES with a contains match on
''' agent id or name and binds the result to the grid. Cell clicks, selection changes and Enter
''' store the chosen row index in DatosLectura. Aplicar, or Enter in the grid, copies that row's
''' NOMBRE to LABEL_Atiende on CajaV10 and closes the dialog. Escape on most controls closes it
''' without applying anything.
''' </summary>
Public Class BuscarAgente
    ''' <summary>
    ''' Row index kept as text: empty before any choice, "-1" after Delete, a failed read or a
    ''' multi-row selection.
    ''' </summary>
    Dim DatosLectura As String

    ''''''''''''''''''-Eventos formularios''''''''''''''''''''''''''''''''''''''
    Private Sub TEXTBOX_ClaveProducto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_ClaveProducto.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub TEXTBOX_ClaveProducto_TextChanged(sender As Object, e As EventArgs) Handles TEXTBOX_ClaveProducto.TextChanged
        Try
            Dim Lector As New DataTable
            ' Any combo text other than AGENTE_ID (case and surrounding spaces ignored) searches
            ' NOMBRE, so only these two column names reach the SQL text; " agente_id " picks
            ' AGENTE_ID.
            Dim Campo As String = If(UCase(Trim(COMBO_CampoBusqueda.Text)) = "AGENTE_ID", "AGENTE_ID", "NOMBRE")
            ' Doubling single quotes keeps typed text inside the literal; O'Neil becomes
            ' '%O''Neil%'.
            Lector = AC_CTG.QueryExe(ConexionAccessCTG, "SELECT * FROM REGISTRO_AGENTES WHERE " + Campo + " LIKE '%" + Replace(TEXTBOX_ClaveProducto.Text, "'", "''") + "%'")
            DATAGRID_Agente.DataSource = Lector
            ' If the result has no NOMBRE column, the exception lands in the catch below and its
            ' message is shown.
            DATAGRID_Agente.Columns.Item("NOMBRE").Width = 500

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
        DATAGRID_Agente.DataSource = Nothing
        ' Setting "X" then "" raises TextChanged twice, and the empty search LIKE '%%' lists every
        ' agent on opening; assigning "" to an already empty box would raise no event.
        TEXTBOX_ClaveProducto.Text = "X"
        TEXTBOX_ClaveProducto.Text = ""

    End Sub

    Private Sub BOTON_Cancelar_Click(sender As Object, e As EventArgs) Handles BOTON_Cancelar.Click
        Me.Close()
    End Sub


    Private Sub DATAGRID_Cliente_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DATAGRID_Agente.CellClick
        Try
            ' A header click gives -1, which the apply step refuses.
            DatosLectura = e.RowIndex
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BOTON_Aplicar_Click(sender As Object, e As EventArgs) Handles BOTON_Aplicar.Click
        AplicarProductoEncontrado()
    End Sub

    Private Sub AplicarProductoEncontrado()
        ' Val("") is 0, so the empty test is what stops row 0 from being applied when nothing was
        ' chosen.
        If DatosLectura = "" OrElse Val(DatosLectura) < 0 Then
            MsgBox("Debe Seleccionar un registro")
        Else
            CajaV10.LABEL_Atiende.Text = DATAGRID_Agente.Rows(Val(DatosLectura)).Cells("NOMBRE").Value

            Me.Close()
        End If
    End Sub

    Private Sub DATAGRID_Cliente_KeyDown(sender As Object, e As KeyEventArgs) Handles DATAGRID_Agente.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                Try
                    ' With no current row the exception is swallowed and nothing is applied.
                    DatosLectura = DATAGRID_Agente.CurrentRow.Index
                    AplicarProductoEncontrado()
                Catch ex As Exception
                End Try
            Case Keys.Delete
                DatosLectura = -1
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub DATAGRID_Cliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DATAGRID_Agente.KeyPress

    End Sub

    Private Sub DATAGRID_Cliente_SelectionChanged(sender As Object, e As EventArgs) Handles DATAGRID_Agente.SelectionChanged
        Try
            ' An empty grid has no current row, which lands in the catch and sets -1.
            DatosLectura = DATAGRID_Agente.CurrentRow.Index
        Catch ex As Exception
            DatosLectura = -1
        End Try

        ' Cells of several rows count as an ambiguous choice, so the selection is cleared.
        If DATAGRID_Agente.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Distinct().Count() > 1 Then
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

    Private Sub DATAGRID_Cliente_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DATAGRID_Agente.CellContentClick

    End Sub
End Class
