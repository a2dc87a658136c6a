''' <summary>
''' Captures one payment of a single payment method for a sale and records it in two shared tables
''' that the caller passes in. DtFormasPagoDetalle keeps one running total per method, and
''' DtFormasPagoCuenta keeps one row per captured payment. The caller sets the public fields (sale
''' total, amount already received, method name, required and visible flags) before showing the
''' form. Load builds any missing tables and shows this method's payments and the remaining balance.
''' Typing in TEXTBOX_TotalRecibido recomputes the balance or change as each key is entered.
''' AplicarFormaPago validates and writes the tables, and the grid lets a stored payment be reloaded
''' for editing or deleted.
''' </summary>
Public Class FormaPago

    ''' <summary>
    ''' True between loading a grid row with CargaFormaPago and the next apply or delete. While it
    ''' is set, the loaded amount is left out of the balance and AplicarFormaPago rewrites the
    ''' stored payment instead of adding a new one.
    ''' </summary>
    Private FormaEdit As Boolean = False
    ''' <summary>
    ''' Snapshot of the payment row loaded for editing or deletion. MontoEdit, AutorizacionEdit,
    ''' ReferenciaEdit and BancoEdit, together with the method name, are the keys used to find the
    ''' matching row in DtFormasPagoCuenta. The grid shows a filtered copy whose row positions
    ''' differ from the shared table, so the index alone cannot be used.
    ''' </summary>
    Dim MontoEdit As String = "0"
    Dim MonedaEdit As String = ""
    Dim TipoCambioEdit As String = ""
    Dim DescripcionEdit As String = ""
    Dim BancoEdit As String = ""
    Dim NumeroEdit As String = ""
    Dim ClaveClienteEdit As String = ""
    Dim ClienteEdit As String = ""
    Dim AutorizacionEdit As String = ""
    Dim ReferenciaEdit As String = ""
    Dim ClaveOperadorEdit As String = ""
    Dim PromocionEdit As String = ""
    Dim DatosLectura As String 'para saber que item de la tabla de formas de pago se va a editar o Eliminar
    ''' <summary>
    ''' Upper limit checked by AplicarFormaPago when LimitarMonto is set. The external-connection
    ''' timer overwrites it with the amount the external program returns.
    ''' </summary>
    Public MontoTope As String = ""
    ''' <summary>
    ''' Backing value of Descuento, kept in step with CHECK_Descuento by the property and by the
    ''' checkbox's CheckedChanged handler.
    ''' </summary>
    Dim _Descuento As Boolean = False

    ''' <summary>
    ''' These values are loaded into the textboxes on Load, and each textbox's TextChanged writes
    ''' its text back (most of them uppercased). After an apply or cancel they are empty again,
    ''' because LimpiarTextbox clears the boxes and those handlers run once more.
    ''' </summary>
    Public Cuenta As String = ""
    Public NombreCuenta As String = ""
    Public Nombre As String = ""
    Public Moneda As String = ""
    Public TipoCambio As String = ""
    Public Descripcion As String = ""
    Public Banco As String = ""
    Public Numero As String = ""
    Public ClaveCliente As String = ""
    Public Cliente As String = ""
    Public Autorizacion As String = ""
    Public Referencia As String = ""
    Public ClaveOperador As String = ""
    Public Promocion As String = ""
    Public IconAplicar As String
    Public IconCancelar As String
    Public IconConexionExterna As String
    Public IconFormaPago As String
    'las Propiedades conectan con los campos de la funcion de pantalla de pago
    'se decidido que la manera mas facil de hacer cada ventana de pago particular es conectar con variables de FVP
    Public TotalVentaFormaPago As String = "0.00" 'le ventas le envian con el metodo AgregarFormaPago el total de la Venta
    Public TotalRecibidoFormaPago As String = "0.00" 'le ventas leen este total para calcular mejor su parte
    Public TotalCapturadoFormaPago As String = "0.00" 'las formas de pago sobreescriben las capturas de montos
    ''' <summary>
    ''' Mirrors LABEL_TotalPagar through its TextChanged handler, and is then forced to "0.00"
    ''' whenever the balance turns into change.
    ''' </summary>
    Public TotalFaltanteFormaPago As String = "0.00"
    Public TotalCambioFormaPago As String = "0.00" 'al terminar pago se calcula el cambio para que la venta lo utilice
    ''' <summary>
    ''' Both tables are supplied by the caller and shared across openings of this form for different
    ''' methods. ConfigDtFormaPago replaces them with freshly built tables when they arrive unnamed
    ''' or Nothing, so the caller has to read these fields back after the form closes to see the
    ''' replacements.
    ''' </summary>
    Public DtFormasPagoDetalle As New DataTable
    Public DtFormasPagoCuenta As New DataTable
    ''' <summary>
    ''' Cached read-only state per field, returned by the matching ReadOnly property getters; the
    ''' setters push the same value to the textbox. They start True, so a field reports read-only
    ''' until Load or the caller unlocks it.
    ''' </summary>
    Private MonedaROVal As Boolean = True
    Private TipoCambioROVal As Boolean = True
    Private DescripcionROVal As Boolean = True
    Private BancoROVal As Boolean = True
    Private NumeroROVal As Boolean = True
    Private ClaveClienteROVal As Boolean = True
    Private ClienteROVal As Boolean = True
    Private AutorizacionROVal As Boolean = True
    Private MontoROVal As Boolean = True
    Private ReferenciaROVal As Boolean = True
    Private ClaveOperadorROVal As Boolean = True
    Private PromocionROVal As Boolean = True
    Private CuentaROVal As Boolean = True
    Private NombreCuentaROVal As Boolean = True
    ''' <summary>
    ''' Required-field flags that AplicarFormaPago checks in order, stopping at the first empty
    ''' field. CuentaObligatorio and NombreCuentaObligatorio are private and never changed here, so
    ''' every apply needs both filled. Load uses the public flags from Moneda to Monto to unlock
    ''' required fields that arrive empty.
    ''' </summary>
    Private CuentaObligatorio As Boolean = True
    Private NombreCuentaObligatorio As Boolean = True
    Public MonedaObligatorio As Boolean = True
    Public TipoCambioObligatorio As Boolean = True
    Public DescripcionObligatorio As Boolean = False
    Public BancoObligatorio As Boolean = False
    Public NumeroObligatorio As Boolean = False
    Public ClaveClienteObligatorio As Boolean = False
    Public ClienteObligatorio As Boolean = False
    Public AutorizacionObligatorio As Boolean = False
    Public MontoObligatorio As Boolean = True
    Public ReferenciaObligatorio As Boolean = False
    Public ClaveOperadorObligatorio As Boolean = False
    Public PromocionObligatorio As Boolean = False
    ''' <summary>
    ''' When True, change is allowed and only a negative change is refused. When False, any positive
    ''' change blocks the apply and shows MsgIfCambio, so the method must cover the balance exactly
    ''' or fall short of it.
    ''' </summary>
    Public CambioEnable As Boolean = True
    Public MsgIfCambio As String
    ''' <summary>
    ''' ConexionExeApli is the command line started with Shell, and ConexionFileRecibe is the file
    ''' its answer is read from. When ConexionExterna is set, Load starts the program right away and
    ''' shows FRAME_ConexionExterna.
    ''' </summary>
    Public ConexionExterna As Boolean = False
    Public ConexionExeApli As String = ""
    Public ConexionFileRecibe As String = ""
    ''' <summary>
    ''' When True, AplicarFormaPago refuses an amount above MontoTope.
    ''' </summary>
    Public LimitarMonto As Boolean = False
    ''' <summary>
    ''' Enter arrives as a carriage return, and Ctrl+Enter in a textbox gives a line feed, so both
    ''' apply the payment.
    ''' </summary>
    Private Sub AplicarSiEnter(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = vbCr) Or (e.KeyChar = vbLf) Then
            AplicarFormaPago()
        End If
    End Sub
    ''' <summary>
    ''' Builds a detached copy of DtFormasPagoCuenta that holds only this method's rows and binds
    ''' the grid to it. Because grid positions are independent of the shared table, edit and delete
    ''' look rows up by their values. Column names are copied without their types, so every cell in
    ''' the copy is a string.
    ''' </summary>
    Private Sub CargaSoloCuentasFormaPago()

        Dim DtVenta As New DataTable

        'cargo las columnas
        For t0 = 0 To DtFormasPagoCuenta.Columns.Count - 1
            DtVenta.Columns.Add(DtFormasPagoCuenta.Columns(t0).ColumnName)
        Next
        'Filtro las cuentas por el nombre de la forma de pago
        For t0 = 0 To DtFormasPagoCuenta.Rows.Count - 1
            If DtFormasPagoCuenta.Rows(t0).Item("FORMA_PAGO") = Nombre Then
                DtVenta.ImportRow(DtFormasPagoCuenta.Rows(t0))
                ' AcceptChanges marks the imported row as unchanged in the copy, since ImportRow
                ' keeps the source row's state.
                DtVenta.AcceptChanges()
            End If
        Next

        DATAGRID_Cuentas.DataSource = DtVenta
    End Sub
    ''' <summary>
    ''' Loads the grid row at DatosLectura into the textboxes and records its values in the Edit
    ''' fields. Setting TEXTBOX_TotalRecibido first raises its TextChanged while FormaEdit is still
    ''' False, and the next line then sets the label to sale total minus everything received. Only
    ''' after FormaEdit becomes True does further typing add the loaded amount back in.
    ''' </summary>
    Private Sub CargaFormaPago()

        TEXTBOX_TotalRecibido.Text = Val(DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("MONTO").Value)
        LABEL_TotalPagar.Text = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago)

        ' The label text is compared with a number, so VB converts it to Double and "-20" counts
        ' as negative. For example, sale 100 and received 120 give -20, which is shown as "Cambio=
        ' $" 20 with TotalCambioFormaPago set to "20".
        If LABEL_TotalPagar.Text < 0 Then
            LABAL_TotalText.Text = "  Cambio= $"
            LABEL_TotalPagar.Text = Math.Abs(CDbl(LABEL_TotalPagar.Text))
            TotalCambioFormaPago = LABEL_TotalPagar.Text
            ' Must come after the label assignment: the label's TextChanged has just copied the
            ' change amount into TotalFaltanteFormaPago, and this line resets it to zero.
            TotalFaltanteFormaPago = "0.00"
        Else
            LABAL_TotalText.Text = "Faltante= $"
            TotalCambioFormaPago = "0.00"
        End If

        ' From here on, typing in TEXTBOX_TotalRecibido adds MontoEdit back into the balance, and
        ' AplicarFormaPago edits the stored payment instead of appending a new one.
        FormaEdit = True

        MontoEdit = Val(DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("MONTO").Value)
        DescripcionEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("DESCRIPCION").Value
        BancoEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("BANCO").Value
        NumeroEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("NUMERO").Value
        ClaveClienteEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("CLAVE_CLIENTE").Value
        ClienteEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("CLIENTE").Value
        AutorizacionEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("AUTORIZACION").Value
        ReferenciaEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("REFERENCIA").Value
        ClaveOperadorEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("CLAVE_OPERADOR").Value
        PromocionEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("PROMOCION").Value

        ' Setting the boxes raises their TextChanged handlers, which copy the row's values into
        ' the public fields that AplicarFormaPago writes. TEXTBOX_Monto's handler replaces its
        ' text with TEXTBOX_TotalRecibido's.
        TEXTBOX_Monto.Text = MontoEdit
        TEXTBOX_Descripcion.Text = DescripcionEdit
        TEXTBOX_Banco.Text = BancoEdit
        TEXTBOX_Numero.Text = NumeroEdit
        TEXTBOX_ClaveCliente.Text = ClaveClienteEdit
        TEXTBOX_Cliente.Text = ClienteEdit
        TEXTBOX_Autorización.Text = AutorizacionEdit
        TEXTBOX_Referencia.Text = ReferenciaEdit
        TEXTBOX_ClaveOperador.Text = ClaveOperadorEdit
        TEXTBOX_Promocion.Text = PromocionEdit

    End Sub
    ''' <summary>
    ''' Removes the grid row at DatosLectura from both shared tables. The first DtFormasPagoCuenta
    ''' row matching method, amount, authorization, reference and bank is deleted. This method's
    ''' running total in DtFormasPagoDetalle is then deleted if it equals the removed amount, or
    ''' reduced by it otherwise. The received total and balance are updated, the edit state is
    ''' cleared and the grid is reloaded.
    ''' </summary>
    Private Sub EliminaFormaPago()

        MontoEdit = Val(DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("MONTO").Value)
        DescripcionEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("DESCRIPCION").Value
        BancoEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("BANCO").Value
        NumeroEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("NUMERO").Value
        ClaveClienteEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("CLAVE_CLIENTE").Value
        ClienteEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("CLIENTE").Value
        AutorizacionEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("AUTORIZACION").Value
        ReferenciaEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("REFERENCIA").Value
        ClaveOperadorEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("CLAVE_OPERADOR").Value
        PromocionEdit = DATAGRID_Cuentas.Rows(Val(DatosLectura)).Cells("PROMOCION").Value

        For t0 = 0 To DtFormasPagoCuenta.Rows.Count - 1
            ' VB's And evaluates every operand. Two payments of one method with the same amount,
            ' authorization, reference and bank cannot be told apart, and the first one found is
            ' removed.
            If DtFormasPagoCuenta.Rows(t0)("FORMA_PAGO") = Nombre And _
                Val(DtFormasPagoCuenta.Rows(t0)("MONTO")) = Val(MontoEdit) And _
                DtFormasPagoCuenta.Rows(t0)("AUTORIZACION") = AutorizacionEdit And _
                DtFormasPagoCuenta.Rows(t0)("REFERENCIA") = ReferenciaEdit And _
                DtFormasPagoCuenta.Rows(t0)("BANCO") = BancoEdit Then

                'encontre la forma de pago borro la fila de detalle de cuentas
                DtFormasPagoCuenta.Rows(t0).Delete()
                DtFormasPagoCuenta.AcceptChanges()

                'encuentro la forma de pago para quitarle el total editado y dejar los todales como estaban
                For t1 = 0 To DtFormasPagoDetalle.Rows.Count - 1
                    If DtFormasPagoDetalle.Rows(t1)("FORMA_PAGO") = Nombre Then
                        ' Example: a method total of 80 made of 50 and 30. Deleting the 30 leaves
                        ' 50 in the detail row, while deleting a lone 80 removes the detail row.
                        If Val(DtFormasPagoDetalle.Rows(t1)("MONTO")) = Val(MontoEdit) Then
                            'encontre la forma de pago borro la fila de detalle de cuentas
                            DtFormasPagoDetalle.Rows(t1).Delete()
                            DtFormasPagoDetalle.AcceptChanges()
                        Else
                            'quitar de existente el total que tenia para abonar el total ingresado
                            DtFormasPagoDetalle.Rows(t1)("MONTO") = Val(DtFormasPagoDetalle.Rows(t1)("MONTO")) - Val(MontoEdit)
                        End If
                        ' Example: sale 100, received 80, deleted 30 gives received 50 and a
                        ' balance of 50.
                        TotalRecibidoFormaPago = Val(TotalRecibidoFormaPago) - Val(MontoEdit)
                        TotalFaltanteFormaPago = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago)
                        LABEL_TotalPagar.Text = TotalFaltanteFormaPago
                        ' A payment loaded for editing is no longer being edited once one is deleted.
                        FormaEdit = False
                        MontoEdit = ""
                        DescripcionEdit = ""
                        BancoEdit = ""
                        NumeroEdit = ""
                        ClaveClienteEdit = ""
                        ClienteEdit = ""
                        AutorizacionEdit = ""
                        ReferenciaEdit = ""
                        ClaveOperadorEdit = ""
                        PromocionEdit = ""
                        ' Setting this raises TEXTBOX_TotalRecibido_TextChanged with FormaEdit
                        ' already False, which recomputes the label and TotalFaltanteFormaPago
                        ' from the reduced received total.
                        TEXTBOX_TotalRecibido.Text = "0.00"
                        ' Rebuilds the filtered grid from the updated shared table so the deleted
                        ' row disappears.
                        CargaSoloCuentasFormaPago()
                        MsgBox("Forma de Pago Borrada con éxito")
                        Exit Sub
                    End If
                Next

            End If
        Next

    End Sub
    ''' <summary>
    ''' Every input control forwards KeyDown to FuncionesEspeciales and KeyPress to AplicarSiEnter,
    ''' so Escape, F4, F5 and Enter behave the same in every field.
    ''' </summary>
    Private Sub TEXTBOX_Descripcion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Descripcion.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Descripcion_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Descripcion.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Descripcion_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Descripcion.TextChanged
        ' Each field's TextChanged copies the box into its public field. The text is uppercased
        ' for most fields, while Referencia, ClaveOperador and Promocion keep the case as typed.
        Descripcion = TEXTBOX_Descripcion.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_Banco_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Banco.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Banco_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Banco.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Banco_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Banco.TextChanged
        Banco = TEXTBOX_Banco.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_Numero_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Numero.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Numero_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Numero.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Numero_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Numero.TextChanged
        Numero = TEXTBOX_Numero.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_Moneda_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Moneda.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Moneda_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Moneda.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Moneda_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Moneda.TextChanged
        Moneda = TEXTBOX_Moneda.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_TipoCambio_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_TipoCambio.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_TipoCambio_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_TipoCambio.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_TipoCambio_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_TipoCambio.TextChanged
        TipoCambio = TEXTBOX_TipoCambio.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_Monto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Monto.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Monto_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Monto.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Monto_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Monto.TextChanged
        ' Keeps TEXTBOX_Monto a mirror of TEXTBOX_TotalRecibido: any text put in it is replaced at
        ' once, so the amount can only be entered through the total-received box.
        TEXTBOX_Monto.Text = TEXTBOX_TotalRecibido.Text
    End Sub
    Private Sub TEXTBOX_ClaveCliente_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_ClaveCliente.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_ClaveCliente_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_ClaveCliente.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_ClaveCliente_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_ClaveCliente.TextChanged
        ClaveCliente = TEXTBOX_ClaveCliente.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_Cliente_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Cliente.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Cliente_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Cliente.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Cliente_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Cliente.TextChanged
        Cliente = TEXTBOX_Cliente.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_Autorización_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Autorización.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Autorización_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Autorización.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Autorización_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Autorización.TextChanged
        Autorizacion = TEXTBOX_Autorización.Text.ToUpper
    End Sub
    ''' <summary>
    ''' Shared hotkeys. Escape closes the form directly, without the resets PICTURE_Escapar
    ''' performs; F4 applies the payment, and F5 starts the external program.
    ''' </summary>
    Private Sub FuncionesEspeciales(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Escape
                Me.Close()
            Case Keys.F4
                AplicarFormaPago()
            Case Keys.F5
                EjecutaConexionExterna()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Form-level handler. It sees keys typed in child controls only when the form's KeyPreview is
    ''' on, and each control also calls FuncionesEspeciales itself.
    ''' </summary>
    Private Sub FormaPago_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        FuncionesEspeciales(e)
    End Sub
    ''' <summary>
    ''' Starts the external program that supplies the amount. The response file is first recreated
    ''' empty, so the timer finds no answer until the program writes one. Shell returns without
    ''' waiting for the program, so a timer polls for the result. Errors such as a missing
    ''' executable are shown and leave the timer off.
    ''' </summary>
    Public Sub EjecutaConexionExterna()

        If ConexionExeApli <> "" Then
            Try

                'creo el archivo vacio porque es el que se recibe de vuelta
                Dim ObjArchivos As New FormaPagoArchivosControl
                ObjArchivos.CreaArchivo(ConexionFileRecibe, "", False)

                'ejecuto el programa externo
                Shell(ConexionExeApli, AppWinStyle.NormalFocus)

                'activo la espera con el timer
                TIMER_EsperaConexion.Enabled = True

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Order matters here. ConfigDtFormaPago must run before CargaSoloCuentasFormaPago, which
    ''' copies the shared table's columns and cannot work on a Nothing table. Setting
    ''' TEXTBOX_TotalRecibido to "0.00" raises its TextChanged with FormaEdit False, so the balance
    ''' is computed from the totals the caller passed in.
    ''' </summary>
    Private Sub FormaPago_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        'Configuro el ambiente si esta con conexion externa
        'no me fijo si ConexionExeApli = "" para q me deje diseñar
        '[NOTA: en el disenio= ConexionExterna/True/ControlBox/False ==><= LimitarMonto/True/ConexionFileRecibe/archivoexterno.txt]
        If ConexionExterna Then
            FRAME_ConexionExterna.Visible = True
            ' The external program starts before the rest of the form is set up; its answer is
            ' read later by the timer.
            EjecutaConexionExterna()
        Else
            FRAME_ConexionExterna.Visible = False
        End If

        ' Example: a sale of "150.00" with "50.00" already received shows "Total= $ 150.00" and a
        ' balance of 100.
        LABEL_Total.Text = "Total= $ " & TotalVentaFormaPago
        TEXTBOX_TotalRecibido.Text = "0.00"
        LABEL_TotalPagar.Text = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago)

        'configuro las estructuras de captura
        ConfigDtFormaPago()

        'cargo la grid de cuentas
        CargaSoloCuentasFormaPago()

        'Cambio el texto de la forma
        Me.Text = "Pago con " & Nombre

        'recupero los campos si estan llenos
        LABEL_TituloFormaPago.Text = Nombre
        ' Assigning the boxes raises their TextChanged handlers, which write the values back into
        ' the same public fields, uppercased for most of them.
        TEXTBOX_Cuenta.Text = Cuenta
        TEXTBOX_NombreCuenta.Text = NombreCuenta
        TEXTBOX_Monto.Text = TEXTBOX_TotalRecibido.Text
        TEXTBOX_Autorización.Text = Autorizacion
        TEXTBOX_Banco.Text = Banco
        TEXTBOX_ClaveCliente.Text = ClaveCliente
        TEXTBOX_Cliente.Text = Cliente
        TEXTBOX_Descripcion.Text = Descripcion
        TEXTBOX_Moneda.Text = Moneda
        TEXTBOX_Numero.Text = Numero
        TEXTBOX_TipoCambio.Text = TipoCambio
        TEXTBOX_Referencia.Text = Referencia
        TEXTBOX_ClaveOperador.Text = ClaveOperador
        TEXTBOX_Promocion.Text = Promocion
        ' Descuento's getter sets the checkbox itself and then returns the value, so this line
        ' assigns the same state twice.
        CHECK_Descuento.Checked = Descuento

        'depende el estado de la forma de pago es como configuro los campos de captura
        If MonedaObligatorio Then
            If TEXTBOX_Moneda.Text = "" Then MonedaReadOnly = False
        End If
        If TipoCambioObligatorio Then
            If TEXTBOX_TipoCambio.Text = "" Or Val(TEXTBOX_TipoCambio.Text) <= 0 Then TipoCambioReadOnly = False
        End If
        If DescripcionObligatorio Then
            If TEXTBOX_Descripcion.Text = "" Then DescripcionReadOnly = False
        End If
        If BancoObligatorio Then
            If TEXTBOX_Banco.Text = "" Then BancoReadOnly = False
        End If
        If NumeroObligatorio Then
            If TEXTBOX_Numero.Text = "" Then NumeroReadOnly = False
        End If
        If ClaveClienteObligatorio Then
            If TEXTBOX_ClaveCliente.Text = "" Then ClaveClienteReadOnly = False
        End If
        If ClienteObligatorio Then
            If TEXTBOX_Cliente.Text = "" Then ClienteReadOnly = False
        End If
        If AutorizacionObligatorio Then
            If TEXTBOX_Autorización.Text = "" Then AutorizacionReadOnly = False
        End If
        If MontoObligatorio Then
            If TEXTBOX_Monto.Text = "" Then MontoReadOnly = False
        End If
        ' Same change-or-balance display rule as in CargaFormaPago and the TotalRecibido
        ' TextChanged handler.
        If LABEL_TotalPagar.Text < 0 Then
            LABAL_TotalText.Text = "  Cambio= $"
            LABEL_TotalPagar.Text = Math.Abs(CDbl(LABEL_TotalPagar.Text))
            TotalCambioFormaPago = LABEL_TotalPagar.Text
            TotalFaltanteFormaPago = "0.00"
        Else
            LABAL_TotalText.Text = "Faltante= $"
            TotalCambioFormaPago = "0.00"
        End If

    End Sub
    Private Sub TEXTBOX_TotalRecibido_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_TotalRecibido.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_TotalRecibido_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_TotalRecibido.KeyPress
        AplicarSiEnter(e)
    End Sub
    ''' <summary>
    ''' Recomputes the balance or change on every keystroke. While a stored payment is being edited,
    ''' MontoEdit is added back because TotalRecibidoFormaPago already includes it. Example: sale
    ''' 100, received 80 including an edited 30, and 50 typed gives 100-80-50+30 = 0, shown as
    ''' "Faltante= $" 0. For a new payment with sale 100, nothing received and 120 typed, the result
    ''' is -20, shown as change 20.
    ''' </summary>
    Private Sub TEXTBOX_TotalRecibido_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_TotalRecibido.TextChanged
        Try
            If TEXTBOX_TotalRecibido.Text = "" Then
                If FormaEdit Then
                    LABEL_TotalPagar.Text = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago) + Val(MontoEdit)
                Else
                    LABEL_TotalPagar.Text = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago)
                End If
                TEXTBOX_Monto.Text = TEXTBOX_TotalRecibido.Text
            Else

                'Si escribo mas de dos decimales lo redondeo
                Dim Dosdec As Boolean = False
                ' Looks for a decimal point with more than two characters after it. For "12.3456"
                ' the point is at position 3 of 7, leaving 4 digits, so the text is rounded to two
                ' places. Assigning the rounded text raises this handler again before this pass
                ' continues.
                For t0 = 1 To Len(TEXTBOX_TotalRecibido.Text)
                    If Mid(TEXTBOX_TotalRecibido.Text, t0, 1) = "." Then
                        If (Len(TEXTBOX_TotalRecibido.Text) - t0) > 2 Then
                            Dosdec = True
                        End If
                    End If
                Next
                If Dosdec Then
                    TEXTBOX_TotalRecibido.Text = Math.Round(CDbl(TEXTBOX_TotalRecibido.Text), 2)
                End If

                If FormaEdit Then
                    ' Val reads only the leading number, so "12abc" counts as 12 here; the
                    ' character check in AplicarFormaPago rejects such text later.
                    LABEL_TotalPagar.Text = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago) - Val(TEXTBOX_TotalRecibido.Text) + CDbl(MontoEdit)
                Else
                    LABEL_TotalPagar.Text = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago) - Val(TEXTBOX_TotalRecibido.Text)
                End If
                If LABEL_TotalPagar.Text < 0 Then
                    LABAL_TotalText.Text = "  Cambio= $"
                    LABEL_TotalPagar.Text = Math.Abs(CDbl(LABEL_TotalPagar.Text))
                    TotalCambioFormaPago = LABEL_TotalPagar.Text
                    TotalFaltanteFormaPago = "0.00"
                Else
                    LABAL_TotalText.Text = "Faltante= $"
                    TotalCambioFormaPago = "0.00"
                End If

                TEXTBOX_Monto.Text = TEXTBOX_TotalRecibido.Text
                ' Reassigning Text moves the caret to the start; this puts it back at the end so
                ' typing continues in place.
                TEXTBOX_TotalRecibido.Select(TEXTBOX_TotalRecibido.Text.Length, 0)
            End If
        Catch ex As Exception
            ' Any conversion failure clears both boxes and shows the message. One example is CDbl
            ' on "1.2.345" during rounding.
            TEXTBOX_TotalRecibido.Text = ""
            TEXTBOX_Monto.Text = ""
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub LABEL_TotalPagar_TextChanged(sender As Object, e As System.EventArgs) Handles LABEL_TotalPagar.TextChanged
        ' Keeps TotalFaltanteFormaPago equal to whatever the label shows, including a change
        ' amount until the code that set the label resets it.
        TotalFaltanteFormaPago = LABEL_TotalPagar.Text
    End Sub

    Private Sub PICTURE_Aplicar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Aplicar.Click
        AplicarFormaPago()
    End Sub

    ''' <summary>
    ''' Validates the typed amount and the required fields, then records the payment. Checks run in
    ''' this order: limit, positive amount, length and size, numeric characters, change rule, then
    ''' required fields. Each failure shows a message and returns with the form still open. On
    ''' success the shared tables are updated in one of three ways (edit, add to an existing method,
    ''' first payment of a method), the boxes are cleared and the form closes.
    ''' </summary>
    Public Sub AplicarFormaPago()

        'si los controles son obligatorios los reviso antes de aplicar
        Try
            If LimitarMonto Then
                ' Example: MontoTope "500" and 650 typed. The box is reset to 500 and the user has
                ' to apply again.
                If Val(TEXTBOX_TotalRecibido.Text) > Val(MontoTope) Then
                    MsgBox("No puede Dar un momnto mayor al Saldo Disponible=$ " & MontoTope, MsgBoxStyle.Exclamation)
                    TEXTBOX_TotalRecibido.Text = MontoTope
                    Exit Sub
                End If
            End If
            If Val(TEXTBOX_TotalRecibido.Text) <= 0 Then
                MsgBox("No puede Aplicar un monto igual o menor a Cero.")
                Exit Sub
            End If
            ' More than 10 characters are refused even when numeric, for example "1234567.891".
            If Len(TEXTBOX_TotalRecibido.Text) > 10 Then
                MsgBox("Monto no compatible con ésta versión.")
                Exit Sub
            End If
            ' Comparing text with a number converts the text. Non-numeric text such as "12abc",
            ' which passed the Val check, throws here and is reported by the Catch below.
            If TEXTBOX_TotalRecibido.Text > 10000000 Then
                MsgBox("Monto no compatible con ésta versión.")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim TestVal As Double
        Try
            ' Implicit conversion to Double as a further check. The loop below then rejects every
            ' character other than digits and points, including signs, commas and spaces that the
            ' conversion could accept.
            TestVal = TEXTBOX_TotalRecibido.Text
        Catch ex As Exception
            MsgBox("Valor de Captura inválido", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        'Si contiene un caracter distinto a un numero o punto decimal le aviso
        For t0 = 1 To Len(TEXTBOX_TotalRecibido.Text)
            If Not IsNumeric(Mid(TEXTBOX_TotalRecibido.Text, t0, 1)) Then
                If Mid(TEXTBOX_TotalRecibido.Text, t0, 1) <> "." Then
                    MsgBox("Valor de Captura inválido", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        Next

        ' TotalCambioFormaPago was set by the TextChanged handler from the last typed amount. With
        ' CambioEnable False, a sale of 100 and 120 typed give change 20, and the apply is refused
        ' with MsgIfCambio.
        If CambioEnable = True Then
            If Val(TotalCambioFormaPago) < 0 Then
                MsgBox("Imposible entregar un cambio negativo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            If Val(TotalCambioFormaPago) > 0 Then
                MsgBox(MsgIfCambio, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Refreshes the mirror before the MontoObligatorio check reads it.
        TEXTBOX_Monto.Text = TEXTBOX_TotalRecibido.Text

        If CuentaObligatorio Then
            If TEXTBOX_Cuenta.Text = "" Then
                MsgBox("Debe tener una Cuenta capturada")
                Exit Sub
            End If
        End If
        If NombreCuentaObligatorio Then
            If TEXTBOX_NombreCuenta.Text = "" Then
                MsgBox("Debe tener un Nombre de Cuenta Capturado")
                Exit Sub
            End If
        End If
        If MonedaObligatorio Then
            If TEXTBOX_Moneda.Text = "" Then
                MsgBox("Debe tener una Moneda capturada")
                Exit Sub
            End If
        End If
        If TipoCambioObligatorio Then
            If TEXTBOX_TipoCambio.Text = "" Or Val(TEXTBOX_TipoCambio.Text) <= 0 Then
                MsgBox("Debe tener un Tipo de Cambio Válido Capturado")
                Exit Sub
            End If
        End If
        If DescripcionObligatorio Then
            If TEXTBOX_Descripcion.Text = "" Then
                MsgBox("Debe tener una Descripción capturada")
                Exit Sub
            End If
        End If
        If BancoObligatorio Then
            If TEXTBOX_Banco.Text = "" Then
                MsgBox("Debe tener un Banco capturado")
                Exit Sub
            End If
        End If
        If NumeroObligatorio Then
            If TEXTBOX_Numero.Text = "" Then
                MsgBox("Debe tener una Número de " & Nombre & " capturado")
                Exit Sub
            End If
        End If
        If ClaveClienteObligatorio Then
            If TEXTBOX_ClaveCliente.Text = "" Then
                MsgBox("Debe tener una Clave de Cliente capturada")
                Exit Sub
            End If
        End If
        If ClienteObligatorio Then
            If TEXTBOX_Cliente.Text = "" Then
                MsgBox("Debe tener una Cliente capturado")
                Exit Sub
            End If
        End If
        If AutorizacionObligatorio Then
            If TEXTBOX_Autorización.Text = "" Then
                MsgBox("Debe tener una Autorización capturada")
                Exit Sub
            End If
        End If
        If MontoObligatorio Then
            If TEXTBOX_Monto.Text = "" Then
                MsgBox("Debe tener una Monto capturado")
                Exit Sub
            End If
        End If
        If ReferenciaObligatorio Then
            If TEXTBOX_Referencia.Text = "" Then
                MsgBox("Debe tener una Referencia capturada")
                Exit Sub
            End If
        End If
        If ClaveOperadorObligatorio Then
            If TEXTBOX_ClaveOperador.Text = "" Then
                MsgBox("Debe tener una Clave de Operador capturada")
                Exit Sub
            End If
        End If
        If PromocionObligatorio Then
            If TEXTBOX_Promocion.Text = "" Then
                MsgBox("Debe tener una Promoción capturada")
                Exit Sub
            End If
        End If

        ' Example for a new payment: received "30" and 45 typed give captured "45" and received
        ' 75.
        TotalCapturadoFormaPago = TEXTBOX_TotalRecibido.Text
        TotalRecibidoFormaPago = Val(TotalRecibidoFormaPago) + Val(TEXTBOX_TotalRecibido.Text)

        'Busco Forma de esta forma de pago en la tabla de forma de pago detalle
        Dim FormaPagoExiste As Boolean = False
        Dim DtRowFPD As DataRow
        Dim IndiceFormaPago As Integer = 0 'para buscar a que foprma de pago tomo el total para la edicion

        Try
            ' Keeps the index of the last matching row. This code adds a detail row only when none
            ' exists for the method, so normally there is exactly one. Errors while scanning are
            ' swallowed and leave FormaPagoExiste False, in which case a new detail row is
            ' created.
            For t0 = 0 To DtFormasPagoDetalle.Rows.Count - 1
                If DtFormasPagoDetalle.Rows(t0).Item("FORMA_PAGO") = Nombre Then
                    FormaPagoExiste = True
                    IndiceFormaPago = t0
                End If
            Next
        Catch ex As Exception
        End Try

        If FormaPagoExiste Then
            'si existe la forma de pago
            If FormaEdit Then
                'si es el caso de una edicion quitar el total que antes tenia
                TotalRecibidoFormaPago = Val(TotalRecibidoFormaPago) - Val(MontoEdit)
                ' Example: a method total of 80 made of 50 and 30, with the 30 edited to 45.
                ' Received went from 80 to 125 and drops back to 95, and the detail total becomes
                ' 80 - 30 + 45 = 95.
                DtFormasPagoDetalle.Rows(IndiceFormaPago)("MONTO") = Val(DtFormasPagoDetalle.Rows(IndiceFormaPago)("MONTO")) - Val(MontoEdit)
                DtFormasPagoDetalle.Rows(IndiceFormaPago)("MONTO") = Val(DtFormasPagoDetalle.Rows(IndiceFormaPago)("MONTO")) + Val(TotalCapturadoFormaPago)
                'edito la forma de pago
                For t0 = 0 To DtFormasPagoCuenta.Rows.Count - 1
                    ' The stored row is found by the values snapshotted in CargaFormaPago, not by
                    ' the grid index. Only the first match is rewritten, and all of its fields
                    ' take the current public field values.
                    If DtFormasPagoCuenta.Rows(t0)("FORMA_PAGO") = Nombre And _
                        Val(DtFormasPagoCuenta.Rows(t0)("MONTO")) = Val(MontoEdit) And _
                        DtFormasPagoCuenta.Rows(t0)("AUTORIZACION") = AutorizacionEdit And _
                        DtFormasPagoCuenta.Rows(t0)("REFERENCIA") = ReferenciaEdit And _
                        DtFormasPagoCuenta.Rows(t0)("BANCO") = BancoEdit Then
                        'encontre la forma de pago a editar
                        DtFormasPagoCuenta.Rows(t0)("MONTO") = Val(DtFormasPagoCuenta.Rows(t0)("MONTO")) - Val(MontoEdit)
                        DtFormasPagoCuenta.Rows(t0)("MONTO") = Val(DtFormasPagoCuenta.Rows(t0)("MONTO")) + Val(TotalCapturadoFormaPago)
                        DtFormasPagoCuenta.Rows(t0)("CUENTA") = Cuenta
                        DtFormasPagoCuenta.Rows(t0)("NOMBRE_CUENTA") = NombreCuenta
                        DtFormasPagoCuenta.Rows(t0)("FORMA_PAGO") = Nombre
                        DtFormasPagoCuenta.Rows(t0)("DESCRIPCION") = Descripcion
                        DtFormasPagoCuenta.Rows(t0)("BANCO") = Banco
                        DtFormasPagoCuenta.Rows(t0)("NUMERO") = Numero
                        DtFormasPagoCuenta.Rows(t0)("CLAVE_CLIENTE") = ClaveCliente
                        DtFormasPagoCuenta.Rows(t0)("CLIENTE") = Cliente
                        DtFormasPagoCuenta.Rows(t0)("AUTORIZACION") = Autorizacion
                        DtFormasPagoCuenta.Rows(t0)("REFERENCIA") = Referencia
                        DtFormasPagoCuenta.Rows(t0)("CLAVE_OPERADOR") = ClaveOperador
                        DtFormasPagoCuenta.Rows(t0)("PROMOCION") = Promocion
                        DtFormasPagoCuenta.Rows(t0)("DESCUENTO") = Descuento
                        Exit For
                    End If
                Next
                ' Ends edit mode, so a later apply adds a new payment.
                MontoEdit = "0"
                FormaEdit = False
            Else
                ''si es el caso de ser una forma de pago ya existente pegar aqui la cuenta
                DtFormasPagoDetalle.Rows(IndiceFormaPago)("MONTO") = Val(DtFormasPagoDetalle.Rows(IndiceFormaPago)("MONTO")) + Val(TotalCapturadoFormaPago)
                'si es una forma de pago ya existente solo crear la columna de cuentas
                DtRowFPD = DtFormasPagoCuenta.NewRow
                DtRowFPD("CUENTA") = Cuenta
                DtRowFPD("NOMBRE_CUENTA") = NombreCuenta
                DtRowFPD("FORMA_PAGO") = Nombre
                DtRowFPD("DESCRIPCION") = Descripcion
                DtRowFPD("BANCO") = Banco
                DtRowFPD("NUMERO") = Numero
                DtRowFPD("CLAVE_CLIENTE") = ClaveCliente
                DtRowFPD("CLIENTE") = Cliente
                DtRowFPD("MONTO") = TotalCapturadoFormaPago
                DtRowFPD("AUTORIZACION") = Autorizacion
                DtRowFPD("REFERENCIA") = Referencia
                DtRowFPD("CLAVE_OPERADOR") = ClaveOperador
                DtRowFPD("PROMOCION") = Promocion
                DtRowFPD("DESCUENTO") = Descuento
                DtFormasPagoCuenta.Rows.Add(DtRowFPD)
                DtFormasPagoCuenta.AcceptChanges()
            End If
        Else
            'se captura la primera forma de pago
            DtRowFPD = DtFormasPagoDetalle.NewRow
            DtRowFPD("FORMA_PAGO") = Nombre
            DtRowFPD("MONEDA") = Moneda
            DtRowFPD("TIPO_CAMBIO") = TipoCambio
            DtRowFPD("MONTO") = TotalCapturadoFormaPago
            DtFormasPagoDetalle.Rows.Add(DtRowFPD)
            DtFormasPagoDetalle.AcceptChanges()
            'y se crea la primera columna de cuentas
            DtRowFPD = DtFormasPagoCuenta.NewRow
            DtRowFPD("CUENTA") = Cuenta
            DtRowFPD("NOMBRE_CUENTA") = NombreCuenta
            DtRowFPD("FORMA_PAGO") = Nombre
            DtRowFPD("DESCRIPCION") = Descripcion
            DtRowFPD("BANCO") = Banco
            DtRowFPD("NUMERO") = Numero
            DtRowFPD("CLAVE_CLIENTE") = ClaveCliente
            DtRowFPD("CLIENTE") = Cliente
            DtRowFPD("MONTO") = TotalCapturadoFormaPago
            DtRowFPD("AUTORIZACION") = Autorizacion
            DtRowFPD("REFERENCIA") = Referencia
            DtRowFPD("CLAVE_OPERADOR") = ClaveOperador
            DtRowFPD("PROMOCION") = Promocion
            DtRowFPD("DESCUENTO") = Descuento
            DtFormasPagoCuenta.Rows.Add(DtRowFPD)
            DtFormasPagoCuenta.AcceptChanges()

        End If

        ' Clearing the boxes raises their TextChanged handlers. Those empty public fields such as
        ' Cuenta and Banco and recompute the balance from the updated received total; for example,
        ' sale 100 and received 60 leave TotalFaltanteFormaPago at 40.
        LimpiarTextbox()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel resets the captured amount and change and restores the balance from the totals. When
    ''' no method has been recorded, both tables are set to Nothing, and ConfigDtFormaPago rebuilds
    ''' them on the next opening.
    ''' </summary>
    Private Sub PICTURE_Escapar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Escapar.Click
        TotalCapturadoFormaPago = "0.00"
        TotalCambioFormaPago = "0.00"
        TotalFaltanteFormaPago = Val(TotalVentaFormaPago) - Val(TotalRecibidoFormaPago)
        If DtFormasPagoDetalle.Rows.Count = 0 Then
            DtFormasPagoDetalle = Nothing
            DtFormasPagoCuenta = Nothing
        End If
        LimpiarTextbox()
        Me.Close()
    End Sub

    Private Sub DATAGRID_Cuentas_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DATAGRID_Cuentas.CellContentClick

    End Sub
    ''' <summary>
    ''' Enter loads the current row for editing, and Delete asks for confirmation before removing
    ''' it; DatosLectura keeps the row index as text. The keystroke then still goes to
    ''' FuncionesEspeciales, so Escape, F4 and F5 also work in the grid.
    ''' </summary>
    Private Sub DATAGRID_Cuentas_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DATAGRID_Cuentas.KeyDown
        Try
            If e.KeyValue = Keys.Enter Then
                ' An empty grid has no current row to read.
                If DATAGRID_Cuentas.RowCount = 0 Then Exit Sub
                DatosLectura = DATAGRID_Cuentas.CurrentRow.Index
                CargaFormaPago()
            ElseIf e.KeyValue = Keys.Delete Then
                If MsgBox("¿Desea eliminar esta Forma de Pago?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    DatosLectura = DATAGRID_Cuentas.CurrentRow.Index
                    EliminaFormaPago()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        'Cada control debe de tener esta funcion para cancelar, aplicar forma, ejecutar conexion externa
        FuncionesEspeciales(e)
    End Sub

    Private Sub DATAGRID_Cuentas_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DATAGRID_Cuentas.KeyPress

    End Sub

    Private Sub LABEL_TotalPagar_Click(sender As System.Object, e As System.EventArgs) Handles LABEL_TotalPagar.Click

    End Sub

    Private Sub TEXTBOX_Referencia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Referencia.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Referencia_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Referencia.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Referencia_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Referencia.TextChanged
        Referencia = TEXTBOX_Referencia.Text
    End Sub
    Private Sub TEXTBOX_ClaveOperador_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_ClaveOperador.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_ClaveOperador_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_ClaveOperador.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_ClaveOperador_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_ClaveOperador.TextChanged
        ClaveOperador = TEXTBOX_ClaveOperador.Text
    End Sub
    Private Sub TEXTBOX_Promocion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Promocion.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Promocion_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Promocion.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Promocion_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Promocion.TextChanged
        Promocion = TEXTBOX_Promocion.Text
    End Sub
    Private Sub TEXTBOX_Cuenta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Cuenta.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_Cuenta_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Cuenta.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_Cuenta_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_Cuenta.TextChanged
        Cuenta = TEXTBOX_Cuenta.Text.ToUpper
    End Sub
    Private Sub TEXTBOX_NombreCuenta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_NombreCuenta.KeyDown
        FuncionesEspeciales(e)
    End Sub
    Private Sub TEXTBOX_NombreCuenta_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_NombreCuenta.KeyPress
        AplicarSiEnter(e)
    End Sub
    Private Sub TEXTBOX_NombreCuenta_TextChanged(sender As Object, e As System.EventArgs) Handles TEXTBOX_NombreCuenta.TextChanged
        NombreCuenta = TEXTBOX_NombreCuenta.Text.ToUpper
    End Sub

    Private Sub PICTURE_ConexionExterna_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_ConexionExterna.Click
        EjecutaConexionExterna()
    End Sub

    ''' <summary>
    ''' Polls for the external program's answer. The timer is stopped first so a slow read or a
    ''' message box cannot overlap the next tick, and it is restarted only while the file is still
    ''' empty. The text is split on "=" and the second piece is parsed with Val, so "A=250.50" gives
    ''' 250.5. An answer without "=" raises an error, which is shown, and polling stops.
    ''' </summary>
    Private Sub TIMER_EsperaConexion_Tick(sender As System.Object, e As System.EventArgs) Handles TIMER_EsperaConexion.Tick


        'desactivo el timer
        TIMER_EsperaConexion.Enabled = False

        Try

            'leo el archivo que regresa la conexion externa
            Dim ObjArchivos As New FormaPagoArchivosControl
            If ObjArchivos.AbrirFileTxt(ConexionFileRecibe) <> "" Then
                Dim TempArray() As String = Split(ObjArchivos.AbrirFileTxt(ConexionFileRecibe), "=")
                TEXTBOX_TotalRecibido.Text = Val(TempArray(1))
                ' The returned amount also becomes the limit, so with LimitarMonto set the user
                ' cannot apply more than the external program returned.
                MontoTope = TEXTBOX_TotalRecibido.Text
            Else
                TIMER_EsperaConexion.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub CHECK_Descuento_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHECK_Descuento.CheckedChanged
        _Descuento = CHECK_Descuento.Checked
    End Sub

#Region "Propiedades de visibilidad y modificacion"
    ''' <summary>
    ''' The getter also pushes the value to the checkbox, so reading the property refreshes the
    ''' control.
    ''' </summary>
    Public Property Descuento() As Boolean
        Get
            CHECK_Descuento.Checked = _Descuento
            Return _Descuento
        End Get
        Set(value As Boolean)
            _Descuento = value
            CHECK_Descuento.Checked = _Descuento
        End Set
    End Property
    ''' <summary>
    ''' Derived from the checkbox's Enabled state instead of being cached like the textbox flags.
    ''' </summary>
    Public Property DescuentoReadOnly() As Boolean
        Get
            If CHECK_Descuento.Enabled Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(value As Boolean)
            CHECK_Descuento.Enabled = Not value
        End Set
    End Property
    ''' <summary>
    ''' The setter updates both the textbox and the cached flag. The getter returns the cache, so it
    ''' differs from the control only if the control is changed directly.
    ''' </summary>
    Public Property MonedaReadOnly() As Boolean
        Get
            Return MonedaROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Moneda.ReadOnly = value
            MonedaROVal = value
        End Set
    End Property
    Public Property TipoCambioReadOnly() As Boolean
        Get
            Return TipoCambioROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_TipoCambio.ReadOnly = value
            TipoCambioROVal = value
        End Set
    End Property
    Public Property MontoReadOnly() As Boolean
        Get
            Return MontoROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Monto.ReadOnly = value
            MontoROVal = value
        End Set
    End Property
    Public Property DescripcionReadOnly() As Boolean
        Get
            Return DescripcionROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Descripcion.ReadOnly = value
            DescripcionROVal = value
        End Set
    End Property
    Public Property BancoReadOnly() As Boolean
        Get
            Return BancoROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Banco.ReadOnly = value
            BancoROVal = value
        End Set
    End Property
    Public Property NumeroReadOnly() As Boolean
        Get
            Return NumeroROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Numero.ReadOnly = value
            NumeroROVal = value
        End Set
    End Property
    Public Property ClaveClienteReadOnly() As Boolean
        Get
            Return ClaveClienteROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_ClaveCliente.ReadOnly = value
            ClaveClienteROVal = value
        End Set
    End Property
    Public Property ClienteReadOnly() As Boolean
        Get
            Return ClienteROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Cliente.ReadOnly = value
            ClienteROVal = value
        End Set
    End Property
    Public Property AutorizacionReadOnly() As Boolean
        Get
            Return AutorizacionROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Autorización.ReadOnly = value
            AutorizacionROVal = value
        End Set
    End Property
    Public Property ReferenciaReadOnly() As Boolean
        Get
            Return ReferenciaROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Referencia.ReadOnly = value
            ReferenciaROVal = value
        End Set
    End Property
    Public Property ClaveOperadorReadOnly() As Boolean
        Get
            Return ClaveOperadorROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_ClaveOperador.ReadOnly = value
            ClaveOperadorROVal = value
        End Set
    End Property
    Public Property PromocionReadOnly() As Boolean
        Get
            Return PromocionROVal
        End Get
        Set(value As Boolean)
            TEXTBOX_Promocion.ReadOnly = value
            PromocionROVal = value
        End Set
    End Property
    ''' <summary>
    ''' Visibility properties read and write the frame around each field. A hidden field still takes
    ''' part in the required-field checks of AplicarFormaPago, which look only at the Obligatorio
    ''' flags.
    ''' </summary>
    Public Property MonedaVisible() As Boolean
        Get
            Return FRAME_Moneda.Visible
        End Get
        Set(value As Boolean)
            FRAME_Moneda.Visible = value
        End Set
    End Property
    Public Property TipoCambioVisible() As Boolean
        Get
            Return FRAME_TipoCambio.Visible
        End Get
        Set(value As Boolean)
            FRAME_TipoCambio.Visible = value
        End Set
    End Property
    Public Property MontoVisible() As Boolean
        Get
            Return FRAME_Monto.Visible
        End Get
        Set(value As Boolean)
            FRAME_Monto.Visible = value
        End Set
    End Property
    Public Property DescripcionVisible() As Boolean
        Get
            Return FRAME_Descripcion.Visible
        End Get
        Set(value As Boolean)
            FRAME_Descripcion.Visible = value
        End Set
    End Property
    Public Property BancoVisible() As Boolean
        Get
            Return FRAME_Banco.Visible
        End Get
        Set(value As Boolean)
            FRAME_Banco.Visible = value
        End Set
    End Property
    Public Property NumeroVisible() As Boolean
        Get
            Return FRAME_Numero.Visible
        End Get
        Set(value As Boolean)
            FRAME_Numero.Visible = value
        End Set
    End Property
    Public Property ClaveClienteVisible() As Boolean
        Get
            Return FRAME_ClaveCliente.Visible
        End Get
        Set(value As Boolean)
            FRAME_ClaveCliente.Visible = value
        End Set
    End Property
    Public Property ClienteVisible() As Boolean
        Get
            Return FRAME_Cliente.Visible
        End Get
        Set(value As Boolean)
            FRAME_Cliente.Visible = value
        End Set
    End Property
    Public Property AutorizacionVisible() As Boolean
        Get
            Return FRAME_Autorizacion.Visible
        End Get
        Set(value As Boolean)
            FRAME_Autorizacion.Visible = value
        End Set
    End Property
    Public Property ReferenciaVisible() As Boolean
        Get
            Return FRAME_Referencia.Visible
        End Get
        Set(value As Boolean)
            FRAME_Referencia.Visible = value
        End Set
    End Property
    Public Property ClaveOperadorVisible() As Boolean
        Get
            Return FRAME_ClaveOperador.Visible
        End Get
        Set(value As Boolean)
            FRAME_ClaveOperador.Visible = value
        End Set
    End Property
    Public Property PromocionVisible() As Boolean
        Get
            Return FRAME_Promocion.Visible
        End Get
        Set(value As Boolean)
            FRAME_Promocion.Visible = value
        End Set
    End Property
    Public Property DescuentoVisible() As Boolean
        Get
            Return FRAME_Descuento.Visible
        End Get
        Set(value As Boolean)
            FRAME_Descuento.Visible = value
        End Set
    End Property
    Public Property CuentaVisible() As Boolean
        Get
            Return FRAME_Cuenta.Visible
        End Get
        Set(value As Boolean)
            FRAME_Cuenta.Visible = value
        End Set
    End Property
    Public Property NombreCuentaVisible() As Boolean
        Get
            Return FRAME_NombreCuenta.Visible
        End Get
        Set(value As Boolean)
            FRAME_NombreCuenta.Visible = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Clearing raises each box's TextChanged, so the public fields are emptied too. Clearing
    ''' TEXTBOX_TotalRecibido also recomputes the balance label and TotalFaltanteFormaPago.
    ''' </summary>
    Public Sub LimpiarTextbox()

        TEXTBOX_Autorización.Clear()
        TEXTBOX_Banco.Clear()
        TEXTBOX_ClaveCliente.Clear()
        TEXTBOX_ClaveOperador.Clear()
        TEXTBOX_Cliente.Clear()
        TEXTBOX_Descripcion.Clear()
        TEXTBOX_Moneda.Clear()
        TEXTBOX_Monto.Clear()
        TEXTBOX_Numero.Clear()
        TEXTBOX_Promocion.Clear()
        TEXTBOX_Referencia.Clear()
        TEXTBOX_TipoCambio.Clear()
        TEXTBOX_TotalRecibido.Clear()
        TEXTBOX_Cuenta.Clear()
        TEXTBOX_NombreCuenta.Clear()

    End Sub
    ''' <summary>
    ''' Makes sure both shared tables exist with the expected columns. A table without a name, such
    ''' as the New DataTable the fields start with, is discarded together with its partner. A
    ''' Nothing table makes reading TableName throw; that error is swallowed and the next check
    ''' rebuilds both tables. Named tables passed in are kept as they are, rows included.
    ''' </summary>
    Private Sub ConfigDtFormaPago()

        Try
            If DtFormasPagoDetalle.TableName = "" Then
                DtFormasPagoDetalle = Nothing
                DtFormasPagoCuenta = Nothing
            End If
        Catch ex As Exception

        End Try
        If DtFormasPagoDetalle Is Nothing Then
            DtFormasPagoCuenta = Nothing
            DtFormasPagoDetalle = New DataTable
            DtFormasPagoCuenta = New DataTable
            DtFormasPagoDetalle.TableName = "FORMAS_PAGO_DETALLE"
            DtFormasPagoCuenta.TableName = "FORMA_PAGO_CUENTA"

            ' Columns added by name only are strings, so amounts are stored as text and every sum
            ' in this form goes through Val.
            DtFormasPagoDetalle.Columns.Add("FORMA_PAGO")
            DtFormasPagoDetalle.Columns.Add("MONEDA")
            DtFormasPagoDetalle.Columns.Add("TIPO_CAMBIO")
            DtFormasPagoDetalle.Columns.Add("MONTO")
            DtFormasPagoDetalle.AcceptChanges()

            DtFormasPagoCuenta.Columns.Add("CUENTA")
            DtFormasPagoCuenta.Columns.Add("NOMBRE_CUENTA")
            DtFormasPagoCuenta.Columns.Add("FORMA_PAGO")
            DtFormasPagoCuenta.Columns.Add("MONTO")
            DtFormasPagoCuenta.Columns.Add("DESCRIPCION")
            DtFormasPagoCuenta.Columns.Add("BANCO")
            DtFormasPagoCuenta.Columns.Add("NUMERO")
            DtFormasPagoCuenta.Columns.Add("CLAVE_CLIENTE")
            DtFormasPagoCuenta.Columns.Add("CLIENTE")
            DtFormasPagoCuenta.Columns.Add("AUTORIZACION")
            DtFormasPagoCuenta.Columns.Add("REFERENCIA")
            DtFormasPagoCuenta.Columns.Add("CLAVE_OPERADOR")
            DtFormasPagoCuenta.Columns.Add("PROMOCION")
            DtFormasPagoCuenta.Columns.Add("DESCUENTO")
            DtFormasPagoCuenta.AcceptChanges()

        End If

    End Sub

End Class
