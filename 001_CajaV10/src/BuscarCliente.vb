' A customer lookup dialog. Typing in the text box filters the shared table DtCliente to BILL_TO
' rows whose chosen column contains the typed text, and the grid shows four of its columns.
' Clicking, moving the selection or pressing Enter records the row index in DatosLectura. Applying
' reads that row, writes the customer name and number to CajaV10's labels and the shared
' ClienteId, finds the customer's discount in ReglaDescuentosClientes, and closes. Escape on the
' form, text box, combo, grid or either button closes the dialog without applying.
Imports EvvaRia.Funciones
Imports EvvaRia.ConexionNs
Imports EvvaRia.Errored
Imports System.Math
Public Class BuscarCliente
    ''' <summary>
    ''' Holds the chosen grid row index as text; it is written by the click, selection and Enter
    ''' handlers and turned back into a number with Val when applying.
    ''' </summary>
    Dim DatosLectura As String
    ''' <summary>
    ''' Like the other KeyDown handlers here, Escape closes the dialog without touching the shared
    ''' customer state.
    ''' </summary>
    Private Sub TEXTBOX_ClaveProducto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_ClaveProducto.KeyDown
        Select Case e.KeyValue
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    Private Sub TEXTBOX_ClaveProducto_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_ClaveProducto.TextChanged
        Dim ColumnaBusqueda As String
        Try
            Dim DtProductosBusqueda As New DataTable
            ColumnaBusqueda = COMBO_CampoBusqueda.Text
            ' LIKE only compares text, so the numeric customer number is turned into a string
            ' inside the filter expression before matching.
            If ColumnaBusqueda = "CLIENTE_ID" Then ColumnaBusqueda = "Convert(numero_cliente, 'System.String')"
            ' The combo text is used as the column name, so its items must match column names in
            ' DtCliente, except CLIENTE_ID, which is the header shown for numero_cliente. Quotes
            ' are doubled so a name with an apostrophe still makes a valid filter. Empty text gives
            ' like '%%', which matches every BILL_TO row.
            DATAGRID_Cliente.DataSource = SelectDataTable(DtCliente, ColumnaBusqueda & " like '%" & TextoLike(TEXTBOX_ClaveProducto.Text) & "%' and site_use_code='BILL_TO'", "")
            ' The widths sit in their own Try, so a failure there does not stop the columns from
            ' being hidden and shown.
            Try
                DATAGRID_Cliente.Columns.Item("NOMBRE").Width = 250
                DATAGRID_Cliente.Columns.Item("PARTY_NAME").Width = 250
                DATAGRID_Cliente.Columns.Item("REFERENCIA").Width = 120
            Catch ex As Exception
            End Try
            ' Every column is hidden first, then only these four are shown, whatever columns
            ' DtCliente holds. A missing one of them falls to the outer Catch and shows its
            ' message.
            For I = 0 To DATAGRID_Cliente.Columns.Count - 1
                DATAGRID_Cliente.Columns(I).Visible = False
            Next
            DATAGRID_Cliente.Columns.Item("PARTY_NAME").Visible = True
            DATAGRID_Cliente.Columns.Item("numero_cliente").Visible = True
            DATAGRID_Cliente.Columns.Item("NOMBRE").Visible = True
            DATAGRID_Cliente.Columns.Item("REFERENCIA").Visible = True
            Try
                ' Renaming numero_cliente's header to CLIENTE_ID makes the header match the combo
                ' item that the filter maps back to that column.
                DATAGRID_Cliente.Columns.Item("numero_cliente").HeaderText = "CLIENTE_ID"
                DATAGRID_Cliente.Columns.Item("PARTY_NAME").HeaderText = "TITULAR"
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BuscarProducto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyValue
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    Private Sub BuscarProducto_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        DATAGRID_Cliente.DataSource = Nothing
        ' Setting a value equal to the current text raises no TextChanged. Going through "X" makes
        ' the handler run on open, so the grid starts with all BILL_TO rows.
        TEXTBOX_ClaveProducto.Text = "X"
        TEXTBOX_ClaveProducto.Text = ""
    End Sub
    Private Sub BOTON_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_Cancelar.Click
        Me.Close()
    End Sub
    Private Sub DATAGRID_Cliente_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DATAGRID_Cliente.CellClick
        Try
            ' Header clicks give RowIndex -1 and leave the stored index unchanged.
            If e.RowIndex >= 0 Then DatosLectura = e.RowIndex
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BOTON_Aplicar_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_Aplicar.Click
        AplicarProductoEncontrado()
    End Sub
    ''' <summary>
    ''' Copies the selected row into the cashier state and works out that customer's discount.
    ''' </summary>
    Private Sub AplicarProductoEncontrado()
        Dim LineasDescuento() As String
        Dim ValoresLinea() As String
        ' With an empty grid, nothing is written to CajaV10 or the shared fields.
        If DATAGRID_Cliente.Rows.Count = 0 Then Exit Sub
        ' Shows TITULAR and NOMBRE on two lines of the customer label.
        CajaV10.LABEL_Cliente.Text = DATAGRID_Cliente.Rows.Item(Val(DatosLectura)).Cells.Item("PARTY_NAME").Value & vbCrLf & DATAGRID_Cliente.Rows.Item(Val(DatosLectura)).Cells.Item("NOMBRE").Value
        ClienteId = DATAGRID_Cliente.Rows.Item(Val(DatosLectura)).Cells.Item("numero_cliente").Value
        Try
        Catch ex As Exception
        End Try
        ' Val makes the filter numeric, so a cell of " 42 " gives the filter CUSTOMER_ID=42.
        DtClienteDetalle = SelectDataTable(DtCliente, "CUSTOMER_ID=" & Val(Trim(DATAGRID_Cliente.Rows.Item(Val(DatosLectura)).Cells.Item("CUSTOMER_ID").Value)), "")
        If DtClienteDetalle.Rows.Count <> 0 Then
        End If
        ' The rule text holds one "id=percent" pair per line, and the loop starts at index 1. For
        ' example, lines "...", "1050=5" and "2000=10" with ClienteId 2000 set DescuentoClienteId
        ' to 10. If several lines match, the last one wins.
        LineasDescuento = Split(ReglaDescuentosClientes, vbCrLf)
        For I = 1 To LineasDescuento.Count - 1
            ValoresLinea = Split(LineasDescuento(I), "=")
            If ClienteId = Trim(ValoresLinea(0)) Then
                DescuentoClienteId = Val(Trim(ValoresLinea(1)))
            End If
        Next
        ' The label then reads "Descuento al cliente del 10%".
        CajaV10.LABEL_DescuentoCliente.Text = "Descuento al cliente del " & DescuentoClienteId & "%"
        Me.Close()
    End Sub

    Private Sub DATAGRID_Cliente_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DATAGRID_Cliente.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                Try
                    ' Enter applies the grid's current row. The Try covers the case where there is
                    ' no current row.
                    DatosLectura = DATAGRID_Cliente.CurrentRow.Index
                    AplicarProductoEncontrado()
                Catch ex As Exception
                End Try
            Case Keys.Delete
                DatosLectura = 0
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    Private Sub DATAGRID_Cliente_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DATAGRID_Cliente.KeyPress

    End Sub

    Private Sub DATAGRID_Cliente_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles DATAGRID_Cliente.SelectionChanged
        Try
            ' This keeps the index in step with arrow-key moves. When there is no current row,
            ' reading CurrentRow.Index throws and the index falls back to row 0.
            DatosLectura = DATAGRID_Cliente.CurrentRow.Index
        Catch ex As Exception
            DatosLectura = 0
        End Try
        ' When cells of more than one row are selected, the index also falls back to row 0.
        If DATAGRID_Cliente.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Distinct().Count() > 1 Then
            MsgBox("No puede tener seleccionados varios registros.")
            DatosLectura = 0
        End If
    End Sub

    Private Sub COMBO_CampoBusqueda_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles COMBO_CampoBusqueda.KeyDown
        Select Case e.KeyValue
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub COMBO_CampoBusqueda_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles COMBO_CampoBusqueda.SelectedIndexChanged

    End Sub

    Private Sub BOTON_Aplicar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BOTON_Aplicar.KeyDown
        Select Case e.KeyValue
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub BOTON_Cancelar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BOTON_Cancelar.KeyDown
        Select Case e.KeyValue
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub DATAGRID_Cliente_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DATAGRID_Cliente.CellContentClick

    End Sub
End Class
