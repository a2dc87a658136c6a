''' <summary>
''' Form that registers a new product. Aplicar asks for a barcode, then adds a row with the
''' description, price and unit text, plus zeroed id, discount and locator fields, to two tables
''' held by DataBaseControl. It then reports the barcode to MenuHerramientas and closes; Cancelar
''' closes without changing either table.
''' </summary>
Public Class ProductoNuevo

    Private Sub BOTON_Cancelar_Click(sender As Object, e As EventArgs) Handles BOTON_Cancelar.Click
        Close()
    End Sub

    Private Sub BOTON_Aplicar_Click(sender As Object, e As EventArgs) Handles BOTON_Aplicar.Click
        Dim CodigoBarras As String
        CodigoBarras = InputBox("Lea o escriba el Codigo de Barras")
        ' InputBox returns an empty string on cancel, so cancelling or typing "0" stops here
        ' before either table is touched.
        If CodigoBarras = "0" Or CodigoBarras = "" Then
            MsgBox("Debe Seleccionar un registro")
            Exit Sub
        End If

        '-------------------------------------------------------------------------------agregar a lista de precios
        Dim RowListaPrecios As DataRow
        RowListaPrecios = DataBaseControl.DtDatosArticulosExistencias.NewRow()
        RowListaPrecios("LISTA_PRECIOS_ID") = 0
        RowListaPrecios("ORGANIZACION_ID") = 0
        RowListaPrecios("PRODUCTO_ID") = 0
        RowListaPrecios("ARTICULO_ID") = 0
        RowListaPrecios("DESCRIPCION") = TEXTBOX_Descripcion.Text
        RowListaPrecios("PRECIO") = TEXTBOX_Precio.Text
        RowListaPrecios("UNIDAD_CODE") = TEXTBOX_UnidadMedida.Text
        RowListaPrecios("UNIDAD") = TEXTBOX_UnidadMedida.Text
        RowListaPrecios("CODIGO_BARRA") = CodigoBarras
        RowListaPrecios("DESCUENTO") = 0
        RowListaPrecios("LOCALIZADOR") = 0
        DataBaseControl.DtDatosArticulosExistencias.Rows.Add(RowListaPrecios)
        ' AcceptChanges marks the new row Unchanged, so a data adapter update would not treat it
        ' as an insert.
        DataBaseControl.DtDatosArticulosExistencias.AcceptChanges()

        '---------------------------------------------------------------------------------agregar a inventario
        Dim RowInventario As DataRow
        ' The same values go into the inventory detail table, giving both tables matching rows for
        ' this barcode.
        RowInventario = DataBaseControl.DtDatosInventarioDetalle.NewRow()
        RowInventario("LISTA_PRECIOS_ID") = 0
        RowInventario("ORGANIZACION_ID") = 0
        RowInventario("PRODUCTO_ID") = 0
        RowInventario("ARTICULO_ID") = 0
        RowInventario("DESCRIPCION") = TEXTBOX_Descripcion.Text
        RowInventario("PRECIO") = TEXTBOX_Precio.Text
        RowInventario("UNIDAD_CODE") = TEXTBOX_UnidadMedida.Text
        RowInventario("UNIDAD") = TEXTBOX_UnidadMedida.Text
        RowInventario("CODIGO_BARRA") = CodigoBarras
        RowInventario("DESCUENTO") = 0
        RowInventario("LOCALIZADOR") = 0
        DataBaseControl.DtDatosInventarioDetalle.Rows.Add(RowInventario)
        DataBaseControl.DtDatosInventarioDetalle.AcceptChanges()

        ' These values are set just before Close so the caller can read whether a product was
        ' added and its barcode.
        MenuHerramientas.RespuestaControl = True
        MenuHerramientas.RespuestaDatoControl = CodigoBarras
        Close()
    End Sub
End Class
