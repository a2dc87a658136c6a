' Shows a keyboard-driven menu of extra payment methods read from OtrasFormasPago.xml in the
' startup folder, and first writes that file with one default entry when it is missing. Load fills
' the list box with one numbered item per row plus a final exit item. SelectedIndexChanged stores
' the index in DatosIndexMenu, and Enter passes it to AplicaOpcion. AplicaOpcion copies the chosen
' row onto the FormaPago form, shows it modally, reads the paid total back into CobrarVenta and
' completes the sale once enough is paid. List order must match row order, since an item's index
' is used directly as a row index.
Imports System.IO
Imports CoreENegocios
Public Class MenuOtrasFormasPago
    ''' <summary>
    ''' Index of the highlighted menu item, kept up to date by SelectedIndexChanged. It starts at
    ''' the Integer default of 0, so Enter before any selection change acts on the first item.
    ''' </summary>
    Public DatosIndexMenu As Integer
    ''' <summary>
    ''' Holds the "FormasPago" table that Load reads from the XML file; AplicaOpcion reads rows from
    ''' it by position.
    ''' </summary>
    Dim DsListaOtrasFormaPago As New DataSet
    Private Sub LISTBOX_MenuHerramientas_KeyDown(sender As Object, e As KeyEventArgs) Handles LISTBOX_MenuHerramientas.KeyDown

        Select Case e.KeyValue

            Case Keys.Enter
                ' SelectedIndex is -1 when nothing is selected, so this guard stops Enter from
                ' acting then. The list index is 0-based while AplicaOpcion takes a 1-based option
                ' number.
                If DatosIndexMenu >= 0 Then
                    AplicaOpcion(DatosIndexMenu + 1)

                End If
            Case Keys.Escape
                Me.Close()
        End Select

    End Sub
    ''' <summary>
    ''' Opcion is 1-based: option n uses row n - 1, and the option one past the last row is the exit
    ''' item that Load appends. Every column read below must exist in the file, or indexing the row
    ''' by that name throws.
    ''' </summary>
    Public Sub AplicaOpcion(ByVal Opcion As Integer)
        Dim DtTemp As New DataTable
        ' The exit item's list index equals the row count. With one row the list shows "1- Saldo a
        ' Favor" and "2- Salir"; choosing Salir gives Opcion 2, and 2 - 1 = 1 = Rows.Count, so the
        ' form closes. Exit Sub skips the total refresh below, leaving CobrarVenta as it was.
        If (Opcion - 1) = DsListaOtrasFormaPago.Tables("FormasPago").Rows.Count Then
            Me.Close()
            Exit Sub
        Else
            ' FormaPago starts from the current sale total and the amount already paid, so the
            ' dialog works against the amount still owed.
            FormaPago.TotalVentaFormaPago = CajaControlV10.TotalVenta
            FormaPago.TotalRecibidoFormaPago = CajaControlV10.TotalPagado
            ' Columns built by Load and loaded back by ReadXml without a schema hold text, so
            ' "True"/"False" and numbers reach these properties through Visual Basic's implicit
            ' conversion from the stored strings.
            FormaPago.IconAplicar = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("IconAplicar")
            FormaPago.IconCancelar = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("IconCancelar")
            FormaPago.IconFormaPago = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("IconFormaPago")
            FormaPago.IconConexionExterna = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("IconConexionExterna")
            FormaPago.Nombre = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("Nombre")
            ' AplicarFormaPago requires an account and its name, hidden here: the account comes from
            ' CuentasFormasPago.via as for cash (0 when not listed), the name is the payment's.
            FormaPago.Cuenta = ELLEZA.CuentasFormasPago(FormaPago.Nombre, 1)
            FormaPago.NombreCuenta = FormaPago.Nombre
            FormaPago.Moneda = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("Moneda")
            FormaPago.TipoCambio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("TipoCambio")
            ' Connection settings for an outside program: a flag, the command to run and the file
            ' path to receive from. How FormaPago uses them is up to that form.
            FormaPago.ConexionExterna = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ConexionExterna")
            FormaPago.ConexionExeApli = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ConexionExeApli")
            FormaPago.ConexionFileRecibe = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ConexionFileRecibe")
            ' MontoTope and LimitarMonto are copied as stored; the default entry written by Load
            ' sets them to "0" and True.
            FormaPago.MontoTope = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MontoTope")
            FormaPago.LimitarMonto = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("LimitarMonto")
            FormaPago.MonedaReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MonedaReadOnly")
            FormaPago.TipoCambioReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("TipoCambioReadOnly")
            FormaPago.DescripcionReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("DescripcionReadOnly")
            FormaPago.BancoReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("BancoReadOnly")
            FormaPago.NumeroReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("NumeroReadOnly")
            FormaPago.ClaveClienteReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClaveClienteReadOnly")
            FormaPago.ClienteReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClienteReadOnly")
            FormaPago.AutorizacionReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("AutorizacionReadOnly")
            FormaPago.MontoReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MontoReadOnly")
            FormaPago.ReferenciaReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ReferenciaReadOnly")
            FormaPago.ClaveOperadorReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClaveOperadorReadOnly")
            FormaPago.PromocionReadOnly = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("PromocionReadOnly")
            ' The ReadOnly, Visible and Obligatorio groups set, field by field, how FormaPago
            ' presents each input, and each flag comes from the same-named column.
            FormaPago.MonedaVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MonedaVisible")
            FormaPago.TipoCambioVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("TipoCambioVisible")
            FormaPago.DescripcionVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("DescripcionVisible")
            FormaPago.BancoVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("BancoVisible")
            FormaPago.NumeroVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("NumeroVisible")
            FormaPago.ClaveClienteVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClaveClienteVisible")
            FormaPago.ClienteVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClienteVisible")
            FormaPago.AutorizacionVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("AutorizacionVisible")
            FormaPago.MontoVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MontoVisible")
            FormaPago.ReferenciaVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ReferenciaVisible")
            FormaPago.ClaveOperadorVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClaveOperadorVisible")
            FormaPago.PromocionVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("PromocionVisible")
            FormaPago.CuentaVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("CuentaVisible")
            FormaPago.NombreCuentaVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("NombreCuentaVisible")
            FormaPago.DescuentoVisible = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("DescuentoVisible")
            FormaPago.MonedaObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MonedaObligatorio")
            FormaPago.MontoObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MontoObligatorio")
            FormaPago.TipoCambioObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("TipoCambioObligatorio")
            FormaPago.DescripcionObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("DescripcionObligatorio")
            FormaPago.BancoObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("BancoObligatorio")
            FormaPago.NumeroObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("NumeroObligatorio")
            FormaPago.ClaveClienteObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClaveClienteObligatorio")
            FormaPago.ClienteObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClienteObligatorio")
            FormaPago.AutorizacionObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("AutorizacionObligatorio")
            FormaPago.ReferenciaObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ReferenciaObligatorio")
            FormaPago.ClaveOperadorObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("ClaveOperadorObligatorio")
            FormaPago.PromocionObligatorio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("PromocionObligatorio")
            ' CambioEnable and MsgIfCambio travel together; the default entry turns CambioEnable
            ' off and gives a message about an amount captured above the total due.
            FormaPago.CambioEnable = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("CambioEnable")
            FormaPago.MsgIfCambio = DsListaOtrasFormaPago.Tables("FormasPago").Rows(Opcion - 1)("MsgIfCambio")
            ' Modal call: the code below runs only after FormaPago closes, and it then reads the
            ' totals and detail table that form left behind.
            FormaPago.ShowDialog()
        End If


        ' The paid amount comes back from FormaPago and is passed through RedondearDecimales with
        ' 2 before the comparison below uses it.
        TotalPagado = FormaPago.TotalRecibidoFormaPago
        TotalPagado = RedondearDecimales(TotalPagado, 2)
        CobrarVenta.ActualizaTotalesDetalle()
        ' The grid is bound to FormaPago's detail table, so CobrarVenta shows the payment lines
        ' gathered in the dialog.
        CobrarVenta.DATAGRID_FormasPago.DataSource = FormaPago.DtFormasPagoDetalle
        ' The column layout relies on the detail table having these column names. Any exception
        ' from the lookups is caught and ignored, so a layout failure never stops the completion
        ' check below.
        Try
            CobrarVenta.DATAGRID_FormasPago.Columns("MONEDA").Visible = False
            CobrarVenta.DATAGRID_FormasPago.Columns("TIPO_CAMBIO").Visible = False
            CobrarVenta.DATAGRID_FormasPago.Columns("FORMA_PAGO").Width = 250
            CobrarVenta.DATAGRID_FormasPago.Columns("MONTO").Width = 100


        Catch ex As Exception

        End Try
        ' The sale completes only when the paid amount reaches the sale total. With TotalVenta
        ' 150, a paid total of 150 calls AplicarVenta, while 120 just closes this menu and leaves
        ' the sale open for more payments. Both sides go through CDbl, so they are compared as
        ' numbers and not as text.
        If CDbl(TotalPagado) >= CDbl(TotalVenta) Then
            CobrarVenta.AplicarVenta()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Keeps DatosIndexMenu in step with the list box; the KeyDown handler reads that field and not
    ''' SelectedIndex.
    ''' </summary>
    Private Sub LISTBOX_MenuHerramientas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LISTBOX_MenuHerramientas.SelectedIndexChanged
        DatosIndexMenu = LISTBOX_MenuHerramientas.SelectedIndex
    End Sub

    Private Sub MenuOtrasFormasPago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The file is generated only when it is absent; once it exists its rows are used as
        ' stored, and new columns added here never reach an existing file.
        If File.Exists(Application.StartupPath + "\OtrasFormasPago.xml") = False Then
            Dim dr As DataRow
            Dim dt As New DataTable
            ' Columns.Add with a name only creates String columns, so the Boolean and numeric
            ' values below are written as text.
            dt.Columns.Add("ID")
            dt.Columns.Add("FORMAPAGO")
            dt.Columns.Add("IconAplicar")
            dt.Columns.Add("IconCancelar")
            dt.Columns.Add("IconFormaPago")
            dt.Columns.Add("IconConexionExterna")
            dt.Columns.Add("Nombre")
            dt.Columns.Add("Moneda")
            dt.Columns.Add("TipoCambio")
            dt.Columns.Add("ConexionExterna")
            dt.Columns.Add("ConexionExeApli")
            dt.Columns.Add("ConexionFileRecibe")
            dt.Columns.Add("MontoTope")
            dt.Columns.Add("LimitarMonto")
            dt.Columns.Add("MonedaReadOnly")
            dt.Columns.Add("TipoCambioReadOnly")
            dt.Columns.Add("DescripcionReadOnly")
            dt.Columns.Add("BancoReadOnly")
            dt.Columns.Add("NumeroReadOnly")
            dt.Columns.Add("ClaveClienteReadOnly")
            dt.Columns.Add("ClienteReadOnly")
            dt.Columns.Add("AutorizacionReadOnly")
            dt.Columns.Add("MontoReadOnly")
            dt.Columns.Add("ReferenciaReadOnly")
            dt.Columns.Add("ClaveOperadorReadOnly")
            dt.Columns.Add("PromocionReadOnly")
            dt.Columns.Add("MonedaVisible")
            dt.Columns.Add("TipoCambioVisible")
            dt.Columns.Add("DescripcionVisible")
            dt.Columns.Add("BancoVisible")
            dt.Columns.Add("NumeroVisible")
            dt.Columns.Add("ClaveClienteVisible")
            dt.Columns.Add("ClienteVisible")
            dt.Columns.Add("AutorizacionVisible")
            dt.Columns.Add("MontoVisible")
            dt.Columns.Add("ReferenciaVisible")
            dt.Columns.Add("ClaveOperadorVisible")
            dt.Columns.Add("PromocionVisible")
            dt.Columns.Add("CuentaVisible")
            dt.Columns.Add("NombreCuentaVisible")
            dt.Columns.Add("DescuentoVisible")
            dt.Columns.Add("MonedaObligatorio")
            dt.Columns.Add("MontoObligatorio")
            dt.Columns.Add("TipoCambioObligatorio")
            dt.Columns.Add("DescripcionObligatorio")
            dt.Columns.Add("BancoObligatorio")
            dt.Columns.Add("NumeroObligatorio")
            dt.Columns.Add("ClaveClienteObligatorio")
            dt.Columns.Add("ClienteObligatorio")
            dt.Columns.Add("AutorizacionObligatorio")
            dt.Columns.Add("ReferenciaObligatorio")
            dt.Columns.Add("ClaveOperadorObligatorio")
            dt.Columns.Add("PromocionObligatorio")
            dt.Columns.Add("CambioEnable")
            dt.Columns.Add("MsgIfCambio")

            ' AplicaOpcion and the loop below both find the table under this name, and it becomes
            ' the element name of each row in the XML.
            dt.TableName = "FormasPago"

            dt.AcceptChanges()

            dr = dt.NewRow
            dr("ID") = 1
            dr("FORMAPAGO") = "Saldo a Favor"
            ' Full paths are built from StartupPath when the file is created and stored as they
            ' are. Moving the program later leaves the file pointing to the old folder.
            dr("IconAplicar") = Application.StartupPath + "\Crystal_Clear_action_apply.png"
            dr("IconCancelar") = Application.StartupPath + "\Crystal_Clear_app_desktop_enhancements.png"
            dr("IconFormaPago") = Application.StartupPath + "\consejo-para-controlar-tu-gasto-en-compras_12.png_1253964887.jpg"
            dr("IconConexionExterna") = Application.StartupPath + "\Crystal_Clear_app_Internet_Connection_Tools.png"
            dr("Nombre") = "SALDO"
            dr("Moneda") = "PESOS"
            dr("TipoCambio") = "1"
            dr("ConexionExterna") = True
            ' The program path and its arguments are stored as one string; how it is split and run
            ' is left to FormaPago.
            dr("ConexionExeApli") = Application.StartupPath + "\MonederoElectronicoV11.exe SALDOAFAVOR|T000007398"
            dr("ConexionFileRecibe") = Application.StartupPath + "\SaldoaFavor.sld"
            dr("MontoTope") = "0"
            dr("LimitarMonto") = True
            dr("MonedaReadOnly") = True
            dr("TipoCambioReadOnly") = True
            dr("DescripcionReadOnly") = True
            dr("BancoReadOnly") = True
            dr("NumeroReadOnly") = True
            dr("ClaveClienteReadOnly") = True
            dr("ClienteReadOnly") = True
            dr("AutorizacionReadOnly") = False
            dr("MontoReadOnly") = True
            dr("ReferenciaReadOnly") = True
            dr("ClaveOperadorReadOnly") = True
            dr("PromocionReadOnly") = True
            dr("MonedaVisible") = False
            dr("TipoCambioVisible") = False
            dr("DescripcionVisible") = False
            dr("BancoVisible") = False
            dr("NumeroVisible") = False
            dr("ClaveClienteVisible") = False
            dr("ClienteVisible") = False
            dr("AutorizacionVisible") = False
            dr("MontoVisible") = False
            dr("ReferenciaVisible") = False
            dr("ClaveOperadorVisible") = False
            dr("PromocionVisible") = False
            dr("CuentaVisible") = False
            dr("NombreCuentaVisible") = False
            dr("DescuentoVisible") = False
            dr("MonedaObligatorio") = False
            dr("MontoObligatorio") = False
            dr("TipoCambioObligatorio") = False
            dr("DescripcionObligatorio") = False
            dr("BancoObligatorio") = False
            dr("NumeroObligatorio") = False
            dr("ClaveClienteObligatorio") = False
            dr("ClienteObligatorio") = False
            dr("AutorizacionObligatorio") = False
            dr("ReferenciaObligatorio") = False
            dr("ClaveOperadorObligatorio") = False
            dr("PromocionObligatorio") = False
            dr("CambioEnable") = False
            dr("MsgIfCambio") = "El monto capturado es mayor al Total a pagar. Si se ha cobrado al cliente un monto equivocado, debe cancelar el movimiento tanto en la terminal como en el sistema y volver a cobrar el monto. Si tiene dudas, le recomendamos llamar a sistemas."
            dt.Rows.Add(dr)


            dt.AcceptChanges()

            ' Only the last DataSetName set before WriteXml, "SaldoFavor", becomes the root
            ' element of the written file.
            DsListaOtrasFormaPago.DataSetName = "DBFormasPago"
            DsListaOtrasFormaPago.Tables.Add(dt)
            DsListaOtrasFormaPago.DataSetName = "SaldoFavor"
            DsListaOtrasFormaPago.WriteXml(Application.StartupPath + "\OtrasFormasPago.xml")
        End If
        ' The designer's fixed entries are replaced, so the menu always matches the rows in
        ' the file, also on the first run that has just written it.
        LISTBOX_MenuHerramientas.Items.Clear()
        ' The dataset is replaced before reading, because ReadXml into the dataset that already
        ' holds the first-run table would add the file's rows to it again and duplicate every
        ' entry.
        DsListaOtrasFormaPago.Dispose()
        DsListaOtrasFormaPago = New DataSet
        DsListaOtrasFormaPago.ReadXml(Application.StartupPath + "\OtrasFormasPago.xml")
        ' Items are numbered from 1 in row order, which is the mapping AplicaOpcion undoes with
        ' Opcion - 1.
        For index = 0 To DsListaOtrasFormaPago.Tables("FormasPago").Rows.Count - 1
            LISTBOX_MenuHerramientas.Items.Add((index + 1) & "- " & DsListaOtrasFormaPago.Tables("FormasPago").Rows(index)("FORMAPAGO"))
        Next
        ' The exit item always comes last with number Rows.Count + 1, and AplicaOpcion treats
        ' exactly that option as Close. With no rows it is the only item.
        LISTBOX_MenuHerramientas.Items.Add((DsListaOtrasFormaPago.Tables("FormasPago").Rows.Count + 1) & "- Salir")
    End Sub

End Class
