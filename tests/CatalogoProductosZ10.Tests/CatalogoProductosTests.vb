Imports CatalogoProductosZ10

Public Class CatalogoProductosTests
    Private ReadOnly RutaData As String = Application.StartupPath & "\Data"

    Private Function NuevaForma() As CatalogoProductos
        If Directory.Exists(RutaData) Then Directory.Delete(RutaData, True)
        Directory.CreateDirectory(RutaData)
        Dim F = Global.CatalogoProductosZ10.My.MyProject.Forms.CatalogoProductos
        F.Show()
        Return F
    End Function

    <Fact>
    Public Sub ListaPreciosSinArchivoMuestraCatalogoVacio()
        Dim F = NuevaForma()
        F.BOTON_ListaPreciosPDV.PerformClick()
        Dim Dt = CType(F.DATAGRID_ProductosDetalle.DataSource, DataTable)
        Assert.Equal("CATALOGO_PRECIOS", Dt.TableName)
        Assert.Equal(11, Dt.Columns.Count)
        Assert.Equal(0, Dt.Rows.Count)
        F.Close()
    End Sub

    <Fact>
    Public Sub GuardarEscribeAmbosArchivosYListaLosMuestra()
        Dim F = NuevaForma()
        F.BOTON_ListaPreciosPDV.PerformClick()
        Dim Dt = CType(F.DATAGRID_ProductosDetalle.DataSource, DataTable)
        Dt.Rows.Add("1", "1", "10", "100", "JABON", "PZA", "PIEZA", "12.50", "750100", "0", "A1")
        Dt.Rows.Add("1", "1", "11", "101", "CREMA", "PZA", "PIEZA", "30.00", "750101", "0", "A2")
        Responder(DialogResult.Yes)
        F.BOTON_Guardar.PerformClick()
        F.Close()
        For Each Archivo In {"\CatArt.xml", "\ProductosDetalle.xml"}
            Dim Ds As New DataSet
            Ds.ReadXml(RutaData & Archivo)
            Assert.Equal(2, Ds.Tables("CATALOGO_PRECIOS").Rows.Count)
        Next

        ' Guardar antes de cargar la lista no vacía los archivos.
        F = Global.CatalogoProductosZ10.My.MyProject.Forms.CatalogoProductos
        F.Show()
        Responder(DialogResult.Yes)
        F.BOTON_Guardar.PerformClick()
        F.BOTON_ListaPreciosPDV.PerformClick()
        Assert.Equal("CREMA", F.DATAGRID_ProductosDetalle.Rows(1).Cells("DESCRIPCION").Value)
        Assert.Equal("2", F.LABEL_TotalProductos.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub BorrarTodosVaciaLaListaEnMemoria()
        Dim F = NuevaForma()
        F.BOTON_ListaPreciosPDV.PerformClick()
        Dim Dt = CType(F.DATAGRID_ProductosDetalle.DataSource, DataTable)
        Dt.Rows.Add("1", "1", "10", "100", "JABON", "PZA", "PIEZA", "12.50", "750100", "0", "A1")
        F.BOTON_BorrarTodos.PerformClick()
        Assert.Equal(0, Dt.Rows.Count)
        Assert.Equal(11, Dt.Columns.Count)
        F.Close()
    End Sub
End Class
