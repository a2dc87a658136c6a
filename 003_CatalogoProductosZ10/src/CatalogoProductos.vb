''' <summary>
''' Loads two XML files from the Data folder under the startup path into one grid: stock entries
''' from Entradas.xml into DsEntradas, and the price catalog from CatArt.xml into DsCatalogoPrecios.
''' The catalog falls back to an empty CATALOGO_PRECIOS table when the file is missing or yields no
''' table. The grid and the total label show whichever set was loaded last. Each save button writes
''' its DataSet back only after a Yes answer and only once that set holds a table.
''' </summary>
Public Class CatalogoProductos
    Dim DtDatosInventarioDetalle As New DataTable
    Dim DtDatosArticulosExistencias As New DataTable
    Dim DsCatalogoPrecios As New DataSet()
    Dim DsEntradas As New DataSet()
    Private Sub CatalogoProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub BOTON_DetalleProductos_Click(sender As Object, e As EventArgs) Handles BOTON_DetalleProductos.Click
        ' Emptied first, so a second reading does not add the same rows again.
        DsEntradas.Clear()
        DsEntradas.ReadXml(Application.StartupPath + "\Data\Entradas.xml")
        ' Only the first table the file produced is shown; if the file yields none, this line
        ' throws.
        DtDatosInventarioDetalle = DsEntradas.Tables(0)
        DATAGRID_ProductosDetalle.DataSource = DtDatosInventarioDetalle
        LABEL_TotalProductos.Text = DtDatosInventarioDetalle.Rows.Count
    End Sub
    Private Sub BOTON_BorrarTodos_Click(sender As Object, e As EventArgs) Handles BOTON_BorrarTodos.Click
        ' Clear removes rows but keeps the columns, so the bound grid shows an empty table; the
        ' files stay unchanged until a save button writes them.
        DtDatosArticulosExistencias.Clear()
        DtDatosInventarioDetalle.Clear()
    End Sub

    Private Sub BOTON_Guardar_Click(sender As Object, e As EventArgs) Handles BOTON_Guardar.Click
        Dim opcion As Integer = MsgBox("¿Desea guardar los cambios efectuados?", MsgBoxStyle.YesNo)
        ' Nothing is written before the price list has been loaded, so the files are not emptied.
        If opcion = MsgBoxResult.Yes And DsCatalogoPrecios.Tables.Count > 0 Then
            ' Both files receive the same DsCatalogoPrecios content.
            DsCatalogoPrecios.WriteXml(Application.StartupPath + "\Data\CatArt.xml")
            DsCatalogoPrecios.WriteXml(Application.StartupPath + "\Data\ProductosDetalle.xml")
        End If
    End Sub
    Private Sub BOTON_GuardarEntrada_Click(sender As Object, e As EventArgs) Handles BOTON_GuardarEntrada.Click
        Dim opcion As Integer = MsgBox("¿Desea guardar los cambios efectuados?", MsgBoxStyle.YesNo)
        ' The table count stays zero until BOTON_DetalleProductos has read the file, so saving
        ' before any load writes nothing.
        If opcion = MsgBoxResult.Yes And DsEntradas.Tables.Count > 0 Then
            DsEntradas.WriteXml(Application.StartupPath + "\Data\Entradas.xml")
        End If
    End Sub


    Private Sub BOTON_ListaPreciosPDV_Click(sender As Object, e As EventArgs) Handles BOTON_ListaPreciosPDV.Click
        ' A fresh DataSet is created, not cleared, so GeneraCatTempart can add CATALOGO_PRECIOS
        ' without clashing with a table from an earlier read.
        DsCatalogoPrecios.Dispose()
        DsCatalogoPrecios = New DataSet()
        ' The grid is unbound before the new data arrives, so it never shows the disposed set's
        ' table.
        DATAGRID_ProductosDetalle.DataSource = Nothing
        If (IO.File.Exists(Application.StartupPath + "\Data\CatArt.xml")) Then
            DsCatalogoPrecios.ReadXml(Application.StartupPath + "\Data\CatArt.xml")
        Else
            GeneraCatTempart()
        End If
        ' A CatArt.xml that exists but produces no table makes Tables(0) throw; the catch builds
        ' the empty catalog, so the grid still gets its columns.
        Try
            DtDatosArticulosExistencias = DsCatalogoPrecios.Tables(0)
        Catch ex As Exception
            GeneraCatTempart()
            DtDatosArticulosExistencias = DsCatalogoPrecios.Tables(0)
        End Try
        DATAGRID_ProductosDetalle.DataSource = DtDatosArticulosExistencias
        LABEL_TotalProductos.Text = DtDatosArticulosExistencias.Rows.Count
    End Sub

    ''' <summary>
    ''' Builds the empty CATALOGO_PRECIOS table in DsCatalogoPrecios, every column typed as String;
    ''' DsCatalogoPrecios must not already hold a table of that name.
    ''' </summary>
    Sub GeneraCatTempart()
        Dim dtCatalogo As New DataTable
        dtCatalogo.TableName = "CATALOGO_PRECIOS"
        dtCatalogo.Columns.Add("LISTA_PRECIOS_ID")
        dtCatalogo.Columns.Add("ORGANIZACION_ID")
        dtCatalogo.Columns.Add("PRODUCTO_ID")
        dtCatalogo.Columns.Add("ARTICULO_ID")
        dtCatalogo.Columns.Add("DESCRIPCION")
        dtCatalogo.Columns.Add("UNIDAD_CODE")
        dtCatalogo.Columns.Add("UNIDAD")
        dtCatalogo.Columns.Add("PRECIO")
        dtCatalogo.Columns.Add("CODIGO_BARRA")
        dtCatalogo.Columns.Add("DESCUENTO")
        dtCatalogo.Columns.Add("LOCALIZADOR")
        ' The set is empty at every call, so this table becomes Tables(0).
        DsCatalogoPrecios.Tables.Add(dtCatalogo)
    End Sub


    Private Sub BOTON_CatalogoProductos_Click(sender As Object, e As EventArgs) Handles BOTON_CatalogoProductos.Click

    End Sub
End Class
