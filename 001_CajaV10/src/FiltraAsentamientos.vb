''' <summary>
''' This form searches the settlements of the state and municipality chosen on AltaPaso5 and hands
''' the chosen name back to AltaPaso5.COMBO_Asenta. Each change to the search text re-runs a query
''' on AltaPaso5.ConexionSepomex. Cell clicks and selection changes store the current row's name in
''' AsentamientoSeleccionado. Aplicar copies that value to AltaPaso5 and Cancelar clears it; both
''' then close the form.
''' </summary>
Public Class FiltraAsentamientos
    Public AsentamientoSeleccionado As String = ""
    Private Sub TEXTBOX_Buscar_TextChanged(sender As System.Object, e As System.EventArgs) Handles TEXTBOX_Buscar.TextChanged
        Dim Campo As String = Trim(COMBO_Campo.Text)
        ' The field name is placed into the SQL as is, so any text that is not exactly one of the
        ' combo's items falls back to ASENTAMIENTO.
        If Not COMBO_Campo.Items.Contains(Campo) Then Campo = "ASENTAMIENTO"
        Dim Tabla As String = Replace(Trim(AltaPaso5.COMBO_Estado.Text), " ", "_")
        ' The state becomes a table name, for example "Baja California" gives "Baja_California".
        ' Names with any other character end the search.
        If Not EsNombreDeTabla(Tabla) Then Exit Sub
        ' Quotes in the municipality and the search text are doubled, so "O'Higgins" is sent as
        ' 'O''Higgins'.
        Datos.DataSource = AC_PDV.QueryExe(AltaPaso5.ConexionSepomex, "SELECT CODIGO_POSTAL,ASENTAMIENTO,TIPO_ASENTAMIENTO FROM " & Tabla & " WHERE TRIM(MUNICIPIO)='" & Replace(Trim(AltaPaso5.COMBO_Municipio.Text), "'", "''") & "' AND " & Campo & " LIKE '%" & Replace(TEXTBOX_Buscar.Text, "'", "''") & "%'")
        ' Any error while sizing or hiding columns is ignored.
        Try
            Datos.Columns("ASENTAMIENTO").Width = 250
            Datos.Columns("TIPO_ASENTAMIENTO").Width = "150"
            Datos.Columns("NUM").Visible = False

        Catch ex As Exception

        End Try

    End Sub

    Private Function EsNombreDeTabla(ByVal Nombre As String) As Boolean
        If String.IsNullOrEmpty(Nombre) Then Return False
        For Each C As Char In Nombre
            If Not (Char.IsLetterOrDigit(C) OrElse C = "_"c) Then Return False
        Next
        Return True
    End Function

    Private Sub FiltraAsentamientos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        COMBO_Campo.Text = "ASENTAMIENTO"
    End Sub

    Private Sub PICTURE_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Cancelar.Click
        AsentamientoSeleccionado = ""
        Me.Close()
    End Sub

    Private Sub PICTURE_Aplicar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Aplicar.Click
        AltaPaso5.COMBO_Asenta.Text = AsentamientoSeleccionado
        Me.Close()
    End Sub

    Private Sub Datos_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Datos.CellClick
        Try
            ' With no current row, or an empty value, the error path leaves the selection empty.
            AsentamientoSeleccionado = Trim(Datos.Rows(Datos.CurrentRow.Index).Cells("ASENTAMIENTO").Value)
        Catch ex As Exception
            AsentamientoSeleccionado = ""
        End Try
        ' When more than one cell is selected, the stored name is cleared, so Aplicar writes an
        ' empty name.
        If Datos.GetCellCount(DataGridViewElementStates.Selected) > 1 Then
            MsgBox("No puede tener seleccionados varios registros.")
            AsentamientoSeleccionado = ""
        End If
    End Sub

    Private Sub Datos_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Datos.CellContentClick

    End Sub

    ''' <summary>
    ''' This repeats the CellClick logic, so moving through rows with the keyboard also updates the
    ''' selection.
    ''' </summary>
    Private Sub Datos_SelectionChanged(sender As Object, e As System.EventArgs) Handles Datos.SelectionChanged
        Try
            AsentamientoSeleccionado = Trim(Datos.Rows(Datos.CurrentRow.Index).Cells("ASENTAMIENTO").Value)
        Catch ex As Exception
            AsentamientoSeleccionado = ""
        End Try
        If Datos.GetCellCount(DataGridViewElementStates.Selected) > 1 Then
            MsgBox("No puede tener seleccionados varios registros.")
            AsentamientoSeleccionado = ""
        End If
    End Sub
End Class
