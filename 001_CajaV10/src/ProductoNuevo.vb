Public Class ProductoNuevo

    Private Sub BOTON_Cancelar_Click(sender As Object, e As EventArgs) Handles BOTON_Cancelar.Click
        Close()
    End Sub

    Private Sub BOTON_Aplicar_Click(sender As Object, e As EventArgs) Handles BOTON_Aplicar.Click
        Dim CodigoBarras As String
        CodigoBarras = InputBox("Lea o escriba el Codigo de Barras")
        ' InputBox returns an empty string when the user cancels or enters nothing; that, or "0",
        ' stops here before any row is added and leaves the form open.
        If CodigoBarras = "0" Or CodigoBarras = "" Then
            MsgBox("Debe Seleccionar un registro")
            Exit Sub
        End If

        '-------------------------------------------------------------------------------agregar a lista de precios
        Dim RowData As DataRow
        RowData = DataBaseControl.DtDatosArticulosExistencias.NewRow()
        RowData("LISTA_PRECIOS_ID") = 0
        RowData("ORGANIZACION_ID") = 0
        RowData("PRODUCTO_ID") = 0
        RowData("ARTICULO_ID") = 0
        RowData("DESCRIPCION") = TEXTBOX_Descripcion.Text
        RowData("PRECIO") = TEXTBOX_Precio.Text
        RowData("UNIDAD_CODE") = TEXTBOX_UnidadMedida.Text
        RowData("UNIDAD") = TEXTBOX_UnidadMedida.Text
        RowData("CODIGO_BARRA") = CodigoBarras
        RowData("DESCUENTO") = 0
        RowData("LOCALIZADOR") = 0
        DataBaseControl.DtDatosArticulosExistencias.Rows.Add(RowData)
        ' AcceptChanges marks the new row Unchanged, so it will not show up in GetChanges as an
        ' added row.
        DataBaseControl.DtDatosArticulosExistencias.AcceptChanges()

        '---------------------------------------------------------------------------------agregar a inventario
        Dim RowData20 As DataRow
        ' The inventory row repeats the price-list fields, so both tables carry the same barcode.
        RowData20 = DataBaseControl.DtDatosInventarioDetalle.NewRow()
        RowData20("LISTA_PRECIOS_ID") = 0
        RowData20("ORGANIZACION_ID") = 0
        RowData20("PRODUCTO_ID") = 0
        RowData20("ARTICULO_ID") = 0
        RowData20("DESCRIPCION") = TEXTBOX_Descripcion.Text
        RowData20("PRECIO") = TEXTBOX_Precio.Text
        RowData20("UNIDAD_CODE") = TEXTBOX_UnidadMedida.Text
        RowData20("UNIDAD") = TEXTBOX_UnidadMedida.Text
        RowData20("CODIGO_BARRA") = CodigoBarras
        RowData20("DESCUENTO") = 0
        RowData20("LOCALIZADOR") = 0
        DataBaseControl.DtDatosInventarioDetalle.Rows.Add(RowData20)
        DataBaseControl.DtDatosInventarioDetalle.AcceptChanges()

        ' Only this path sets the reply; the cancel button closes without touching it.
        MenuHerramientas.RespuestaControl = True
        MenuHerramientas.RespuestaDatoControl = CodigoBarras
        Close()
    End Sub
End Class
