' Runs the till screen for one sale. Barcode keystrokes are buffered, looked up in the in-memory
' inventory table and priced: tax first, then the article's own discount, then the larger of the
' monthly promotion and the customer discount. Each priced line goes into the temporary
' PREORDEN_TEMP table, and DtPreordenTemp re-reads that table to feed the grid and the totals.
' Saved sales are XML files whose names are built from RutaPreventa plus a control-table id.
' DatosPreventa carries that id, and 0 means the open sale has never been saved. Two timers poll
' for files dropped in the application folder and merge them into the sale or the customer
' catalogue.
Imports System.IO

Partial Public Class CajaV10
    ''' <summary>
    ''' Barcode being typed or scanned, built up one character at a time by GrabaDato and emptied
    ''' once Enter has been processed.
    ''' </summary>
    Public DatosLectura As String
    ''' <summary>
    ''' The Datos* fields are filled by BuscarArticulo for the last code found, then rewritten by
    ''' GrabaDato while it prices the line, so they only describe the most recent read.
    ''' </summary>
    Public DatosProductoId As Integer
    Public DatosArticuloId As String
    Public DatosDescripcion As String
    ''' <summary>
    ''' Price values are kept as strings and converted implicitly wherever arithmetic or rounding
    ''' needs them.
    ''' </summary>
    Public DatosPrecio As String
    Public DatosDescuento As String
    Public DatosDescuento1 As String
    Public DatosPrecioFinal As String
    ''' <summary>
    ''' Id of the saved sale now on screen; 0 (Nothing) means a new, unsaved sale, and GuardarVenta
    ''' and AbrirVenta branch on that.
    ''' </summary>
    Public DatosPreventa As Integer
    ''' <summary>
    ''' NUM of the selected grid row, set by the SelectionChanged handler and handed to the
    ''' record-edit dialog.
    ''' </summary>
    Public NumRegistroPreorden As Integer = 0

    ''' <summary>
    ''' EsperaVenta runs the action named by the ExeTimer string while it is shown modally.
    ''' </summary>
    Public Sub NuevaVenta()
        EsperaVenta.ExeTimer = "REINICIAR VENTA"
        EsperaVenta.ShowDialog()
    End Sub

    ''' <summary>
    ''' Single key map shared by the form's KeyDown and the grid's KeyDown, so the shortcuts work
    ''' whichever one has focus.
    ''' </summary>
    Public Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Escape
                EscapaVentana()
            Case Keys.Up
                EditaCantidadArt()
            Case Keys.Down
                EditaCantidadUltArt()
            Case Keys.F2
                CajaControlV10.BuscaAgente()
            Case Keys.F3
                CajaControlV10.BuscaCliente()
            Case Keys.F4
                CobrarPedido()
            Case Keys.F5
                NuevaVenta()
            Case Keys.F6
                AbrirVenta()
            Case Keys.F7
                GuardarVenta()
            Case Keys.F8
                MenuHerramientas.ShowDialog()
            Case Keys.F9
                MostrarBusqueda()
            Case Keys.F10
                InfoCliente.ShowDialog()
        End Select
    End Sub

    Public Sub EditaCantidadArt()
        If DATAGRID_Preorden.RowCount = 0 Then
            MsgBox("No tiene articulos capturados.", MsgBoxStyle.Exclamation)
        Else
            LABEL_Num.Text = 0
            EditaCantidadPersonalizada.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Points LABEL_Num at the NUM of the last grid row, so EditaCantidad edits the line captured
    ''' most recently.
    ''' </summary>
    Public Sub EditaCantidadUltArt()
        If DATAGRID_Preorden.RowCount = 0 Then
            MsgBox("No tiene articulos capturados.", MsgBoxStyle.Exclamation)
        Else
            LABEL_Num.Text = Trim(DATAGRID_Preorden.Rows(DATAGRID_Preorden.RowCount - 1).Cells("NUM").Value)
            ' The prompt defaults to 1. Cancel returns an empty string, which Val turns into 0, so
            ' EditaCantidad does nothing.
            EditaCantidad(InputBox("Escriba la cantidad a modificar del ultimo registro capturado:", "Cambiar Cantidad", 1))
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the quantity of the PREORDEN_TEMP row whose NUM is in LABEL_Num. The importe is
    ''' recomputed as final price times quantity, rounded to 2 places: a PRECIO_FINAL of 12.50 with
    ''' quantity 3 gives 37.50.
    ''' </summary>
    Public Sub EditaCantidad(ByVal CantidadTemp As String)
        Dim DataTableTMP As DataTable = New DataTable

        ' Zero, blank or non-numeric input gives Val = 0 and leaves the sale untouched.
        If Val(Trim(CantidadTemp)) = 0 Then
        Else
            If Not Trim(CantidadTemp) = "" Then
                AC_TMP.AbrirConexion(ConexionAccessTMP)
                DataTableTMP = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP WHERE NUM=" & Val(LABEL_Num.Text))

                If DataTableTMP.Rows.Count > 0 Then
                    ' Normal and final unit prices are passed back unchanged; only the quantity
                    ' and the importe derived from it change.
                    If EditaTabla_PREORDEN_TEMP(Val(Trim(LABEL_Num.Text)), Trim(CantidadTemp), Trim(DataTableTMP.Rows(0)("PRECIO_NORMAL")), Trim(DataTableTMP.Rows(0)("PRECIO_FINAL")), RedondearPrecio(Val(Trim(DataTableTMP.Rows(0)("PRECIO_FINAL"))) * Val(Trim(CantidadTemp)), 2)) Then
                        MsgBox("Producto Editado con éxito", MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox("No se encontró el produto en la lista", MsgBoxStyle.Exclamation)
                End If

                ' The refreshes run before the connection is closed because they query
                ' PREORDEN_TEMP through the same AC_TMP connection. The grid is refreshed first
                ' because both totals read DtPreordenTemp.
                ActuTablaPreorden()
                ActuTotalPagar()
                ActuTotalArticulos()
                AC_TMP.CerrarConexion()
            End If
        End If
    End Sub

    Public Sub CobrarPedido()

        TotalVenta = LABEL_TotalPagar.Text
        ' Remaining balance is the on-screen total less what has already been paid and credited,
        ' held in shared values that the payment dialog reads.
        TotalPagar = Val(TotalVenta) - Val(TotalPagado) - Val(TotalAbonado)

        ' A zero total means no lines were captured, so the payment dialog is not opened.
        If Val(LABEL_TotalPagar.Text) = 0 Then
            MsgBox("No puede Cobrar sin tener una Orden Cargada")
        Else
            CobrarVenta.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' With an empty grid, the text typed at the prompt chooses which administrative dialog opens.
    ''' With rows present, it opens the record-edit dialog for the selected line instead.
    ''' </summary>
    Public Sub MostrarHerramientas()
        Dim Contraseña As String = ""
        If DATAGRID_Preorden.RowCount = 0 Then
TryAgain:
            Try
                If DATAGRID_Preorden.DataSource <> Nothing Then
                Else
                    Contraseña = InputBox("Escriba su Contraseña:")
                    If Contraseña = "corte2010" Then
                        Herramientas.PICTURE_Corte.Visible = True
                        Herramientas.PICTURE_Editar.Visible = False
                        Herramientas.ShowDialog()
                    ElseIf Contraseña = "caja2010" Then
                        FondoCaja.ShowDialog()
                    ElseIf Contraseña = "Devolucion2010" Then
                        FondoCaja.ShowDialog()
                    ElseIf Contraseña = "Cancelacion2010" Then
                        Cancelaciones.ShowDialog()
                    Else
                        MsgBox("Contraseña incorrecta")
                    End If
                End If
            Catch ex As Exception
                DATAGRID_Preorden.DataSource = Nothing
                GoTo TryAgain
            End Try
        Else
            ' LABEL_Num holds "0" until a row has been clicked or selected.
            If LABEL_Num.Text = "0" Then
                MsgBox("Debe dar click en un registro para entrar en el modulo de herramientas")
            Else
                EdicionRegistroVenta.NumRegistroEditar = NumRegistroPreorden
                EdicionRegistroVenta.ShowDialog()
            End If
        End If

    End Sub

    Public Sub MostrarBusqueda()
        BuscarProducto.ShowDialog()
    End Sub

    Public Sub GuardarPedido()
        GuardarVenta()
    End Sub

    Public Sub AbrirPedido()

    End Sub

    Private Sub CajaV10_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyDownPress(e)
    End Sub

    ''' <summary>
    ''' Each typed character goes to the barcode buffer; the grid's KeyPress does the same, so
    ''' scanning works with focus on either.
    ''' </summary>
    Private Sub CajaV10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        GrabaDato(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Puts the till back to an empty, unsaved sale: labels go to zero, DatosPreventa goes to 0 and
    ''' the grid is unbound.
    ''' </summary>
    Public Sub ReiniciaCajaV10()
        Try
            LABEL_TotalPagar.Text = "0.00"
            LABEL_Num.Text = "0"
            LABEL_TotalCapturados.Text = "0"
            LABEL_Venta.Text = "0"
            DatosPreventa = Nothing
            InicializaVenta()
            DATAGRID_Preorden.DataSource = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub MensajePantallaMostrar(Optional ByVal Mensaje As String = "Espere un momento porfavor...")
        LABEL_MENSAJE.Text = Mensaje
        LABEL_MENSAJE.Visible = True
    End Sub

    ''' <summary>
    ''' RutaPreventa is a file-name prefix rather than a folder. The saved sale id and ".xml" are
    ''' appended to it.
    ''' </summary>
    Private Sub CajaV10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If RutaPreventa = "" Then
            RutaPreventa = Application.StartupPath & "\Data\PreVentas\PreVenta"
        End If

        RegresarVPG()
        MensajePantallaMostrar()
        ' Setup is deferred to TIMER_FormLoad so the form paints with the waiting message before
        ' the customer and sale are reset.
        TIMER_FormLoad.Enabled = True
        Me.Size = New Size(1024, 550)
    End Sub

    Private Sub BOTON_LeerCodigos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_LeerCodigos.Click

    End Sub

    Private Sub BOTON_CobrarVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_CobrarVenta.Click
        CobrarPedido()
    End Sub

    Private Sub PICTURE_Herramientas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Herramientas.Click
        MenuHerramientas.ShowDialog()
    End Sub

    Private Sub PICTURE_Aplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Aplicar.Click
        CobrarPedido()
    End Sub

    Private Sub PICTURE_Escapar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Escapar.Click
        EscapaVentana()
    End Sub

    ''' <summary>
    ''' On confirmation it clears the chosen payment method and re-enables the user display on Fondo
    ''' before closing, so no sale state is left behind for the next session.
    ''' </summary>
    Private Sub EscapaVentana()
        If MsgBox("¿Desea salir realmente de la aplicación?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            FormaPago = Nothing
            Fondo.MostrarUser.Enabled = True
            LABEL_TotalCapturados.Text = "0"
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the whole temporary table into DtPreordenTemp and rebinds the grid. The totals
    ''' methods read DtPreordenTemp, so this has to run before them.
    ''' </summary>
    Public Sub ActuTablaPreorden()
        DtPreordenTemp = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
        DATAGRID_Preorden.DataSource = DtPreordenTemp
    End Sub

    ''' <summary>
    ''' Adds up the CANTIDAD column, so a line with quantity 3 counts as 3 articles, not one row.
    ''' </summary>
    Public Sub ActuTotalArticulos()
        Dim TotalArticulosCapturados As Double
        TotalArticulosCapturados = 0

        For index = 0 To DtPreordenTemp.Rows.Count - 1
            TotalArticulosCapturados = TotalArticulosCapturados + Convert.ToDouble(DtPreordenTemp.Rows(index)("CANTIDAD"))
        Next

        LABEL_TotalCapturados.Text = TotalArticulosCapturados

    End Sub

    ''' <summary>
    ''' Acts on one keystroke. Backspace drops the last buffered character, Enter or line feed
    ''' prices and inserts the buffered code, and any other character is appended and echoed on the
    ''' message label.
    ''' </summary>
    Public Sub GrabaDato(ByVal Dato As String)
        If Asc(Dato) = 8 Then 'borrar la ultima letra
            Try
                ' On an empty buffer the length becomes -1 and Mid throws; the empty Catch leaves
                ' the buffer empty.
                DatosLectura = Mid(DatosLectura, 1, Len(DatosLectura) - 1)
            Catch ex As Exception

            End Try
            Dato = ""
            LABEL_MENSAJE.Text = DatosLectura

        ElseIf Asc(Dato) = 27 Then 'resetear toda la lectura
            Dato = ""

        ElseIf Dato = vbCr Or Dato = vbLf Then 'agrega el dato a la pantaña y a la BDD y BORRA eL DatosLectura
            ' An Enter with nothing buffered is ignored, so a scanner's trailing CR+LF does not
            ' trigger a second lookup.
            If DatosLectura = "" Then
                Exit Sub
            End If

            If BuscarArticulo(DatosLectura) Then
                ' Tax is added before any discount, so every discount works on the taxed price.
                If AplicarImpuesto Then
                    DatosPrecio = AplicaImpuesto(DatosPrecio)
                End If
                ' The locator discount is applied to the full price. DatosPrecio keeps the
                ' undiscounted price, which is stored as the line's normal price.
                DatosPrecioFinal = AplicaDescuento(DatosPrecio, DatosDescuento)
                DatosPrecio = RedondearPrecio(DatosPrecio, 2)
                DatosPrecioFinal = RedondearPrecio(DatosPrecioFinal, 2)

                Dim LineasTemporales() As String
                LineasTemporales = Nothing

                Dim ValoresLineas() As String
                ValoresLineas = Nothing

                Dim DatosDescuentoTemporal As String
                DatosDescuentoTemporal = "0"

                LineasTemporales = Split(ReglaPromoMes, vbCrLf)

                ' For example, with header "DESCUENTO=10" a line "A7" gives the one-element array
                ' ["A7"], so the header's 10 is used. Under another header a line "A7=15" gives
                ' 15. The first matching line wins.
                For Ciclo = 1 To LineasTemporales.Count - 1
                    ValoresLineas = Split(Replace(Trim(LineasTemporales(Ciclo)), vbTab, ""), "=")
                    If Trim(ValoresLineas(0)) = DatosArticuloId Then
                        ' Under a "DESCUENTO=n" header the lines hold only article ids.
                        Dim Encabezado() As String = Split(Replace(Trim(LineasTemporales(0)), vbTab, ""), "=")
                        If ValoresLineas.Count = 1 AndAlso Trim(Encabezado(0)) = "DESCUENTO" Then ValoresLineas = Encabezado
                        If ValoresLineas.Count > 1 Then DatosDescuentoTemporal = Trim(ValoresLineas(1))
                        Exit For
                    End If
                Next

                ' Only the larger of the customer discount and the promotion applies, and it is
                ' applied to the price already reduced by the locator discount, so the two
                ' discounts compound. On a tie, the promotion value is used.
                If (Val(DescuentoClienteId) > Val(DatosDescuentoTemporal)) Then
                    DatosPrecioFinal = AplicaDescuento(DatosPrecioFinal, DescuentoClienteId)
                    DatosPrecioFinal = RedondearPrecio(DatosPrecioFinal, 2)
                Else
                    DatosPrecioFinal = AplicaDescuento(DatosPrecioFinal, DatosDescuentoTemporal)
                    DatosPrecioFinal = RedondearPrecio(DatosPrecioFinal, 2)
                End If

                AC_TMP.AbrirConexion(ConexionAccessTMP)
                ' Each read inserts one line with quantity "1" and unit "Piezas", whose importe
                ' equals the final unit price.
                If InsertaTabla_PREORDEN_TEMP(DatosProductoId, DatosArticuloId, DatosLectura, "", "1", DatosDescripcion, "Piezas", DatosPrecio, DatosPrecioFinal, DatosPrecioFinal) Then
                    ' The total grows by the new line's price rather than being recomputed from
                    ' the table.
                    LABEL_TotalPagar.Text = RedondearPrecio(Val(LABEL_TotalPagar.Text) + DatosPrecioFinal, 2) 'formato de precio y formato de 2 decimales
                    ActuTablaPreorden()

                    Try
                        ' Column access is wrapped because the columns may be missing from the
                        ' rebound table; the error is ignored.
                        DATAGRID_Preorden.Columns("NUM").Visible = False
                    Catch ex As Exception

                    End Try

                Else
                    MsgBox("Error")
                End If

                AC_TMP.CerrarConexion()
                OkPlay()
                ActuTotalArticulos()


                Try
                    DATAGRID_Preorden.Columns("PRODUCTO_ID").Visible = False
                    DATAGRID_Preorden.Columns("UNIDAD").Visible = False
                Catch ex As Exception

                End Try

                Try
                    DATAGRID_Preorden.Columns("DESCRIPCION").Width = 250
                Catch ex As Exception

                End Try

                ' Moving the current cell to the new last row makes it the selected line, which
                ' updates NumRegistroPreorden and LABEL_Num through SelectionChanged.
                DATAGRID_Preorden.CurrentCell = DATAGRID_Preorden.Rows(DATAGRID_Preorden.RowCount - 1).Cells(2)
            Else 'Si no encontro el producto pide que se le traiga un error

                ' The action for an unknown code comes from the AccionProductoNoEncontrado
                ' setting. Any other value just drops the read.
                If AccionProductoNoEncontrado = "ERRORPLAY" Then
                    MostrarErrorPlay()
                ElseIf AccionProductoNoEncontrado = "ABRIRBUSQUEDA" Then
                    MostrarBusqueda()
                End If
            End If

            ' The buffer is cleared whether or not the code was found.
            DatosLectura = ""
            MensajePantallaClear()
        Else 'AGREGA UNA LETRA A LA PALABRA DE DatosLectura
            DatosLectura = DatosLectura & Dato
            If Not DatosLectura = "" Then
                MensajePantallaMostrar(DatosLectura)
            Else
                MensajePantallaClear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the error sound playing until the prompt returns an empty string, which happens on
    ''' Escape, Cancel or an empty OK.
    ''' </summary>
    Public Sub MostrarErrorPlay()
        ErrorPlay()
        Do
        Loop Until InputBox("No se encontro el Producto Leído. Verifique Nuevamente. Presione la tecla 'ESC' (escape)") = ""
        ErrorStop()
    End Sub

    ''' <summary>
    ''' Checks only the last line of PREORDEN_TEMP against the monthly promotion rule. If it
    ''' matches, the amount of the discount is passed to Herramientas, which applies it to that row.
    ''' </summary>
    Private Sub ActuPromocionMensual()
        Dim LineasTemporales() As String
        LineasTemporales = Nothing

        Dim ValoresLineas() As String
        ValoresLineas = Nothing

        Dim ValorPromoMesAplicado As String
        ValorPromoMesAplicado = ""

        Dim TotalArticulosPreorden As Integer = 0

        DtPreordenTemp = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
        TotalArticulosPreorden = DtPreordenTemp.Rows.Count

        If TotalArticulosPreorden = 0 Then
        ElseIf Val(Trim(DtPreordenTemp.Rows(TotalArticulosPreorden - 1)("PRECIO_FINAL"))) < Val(Trim(DtPreordenTemp.Rows(TotalArticulosPreorden - 1)("PRECIO_NORMAL"))) Then
            ' A line already below its normal price was discounted when it was read, so a reopened
            ' sale keeps that price.
        Else
            ' From here TotalArticulosPreorden is the zero-based index of the last row, not a
            ' count.
            TotalArticulosPreorden = TotalArticulosPreorden - 1

            Try

                If Not Directory.Exists(Application.StartupPath & "\Promociones") Then
                    MkDir(Application.StartupPath & "\Promociones")
                End If

                ' The promotion file name is the system date's year followed by its month without
                ' padding. Only the file's existence is checked; the rule text itself comes from
                ' ReglaPromoMes.
                If IO.File.Exists(Application.StartupPath & "\Promociones\Promocion_" & CType(FechaSistema, Date).Year & CType(FechaSistema, Date).Month & ".rgl") Then

                    If Not ReglaPromoMes = "" Then

                        LineasTemporales = Split(ReglaPromoMes, vbCrLf)
                        If LineasTemporales.Count > 1 Then
                            ValoresLineas = Split(Trim(LineasTemporales(0)), "=")
                            Select Case Replace(Trim(ValoresLineas(0)), vbTab, "")
                                ' Under a DESCUENTO header every listed id gets the header's
                                ' percentage, raised to the customer discount when that is higher.
                                Case "DESCUENTO"
                                    For Ciclo = 1 To LineasTemporales.Count - 1
                                        If Trim(LineasTemporales(Ciclo)) = Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("ARTICULO_ID")) Then
                                            If Val(Trim(ValoresLineas(1))) < DescuentoClienteId Then
                                                ValoresLineas(1) = DescuentoClienteId
                                            End If
                                            ' ValorPromoMesAplicado is the amount taken off, not
                                            ' the new price: the final price minus its discounted
                                            ' value.
                                            ValorPromoMesAplicado = Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL")) - AplicaDescuento(Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL")), Trim(ValoresLineas(1)))
                                            ValorPromoMesAplicado = RedondearPrecio(ValorPromoMesAplicado, 2)

                                            If DtPreordenTemp.Rows.Count - 1 = TotalArticulosPreorden Then 'Compara el ultimo para mostrarle el mensaje de que tiene una promo
                                                If MsgBoxPromocion Then
                                                    MsgBox("Producto en Promoción de $" & Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL")), MsgBoxStyle.Information)
                                                End If
                                            End If

                                            ' The amount goes through the shared DescuentoEspecial
                                            ' value, which has to be set before
                                            ' AplicaDescuentoEspecial is called for the row index.
                                            Herramientas.DescuentoEspecial = ValorPromoMesAplicado

                                            If DtPreordenTemp.Rows.Count - 1 = TotalArticulosPreorden Then 'Compara el ultimo para mostrarle el mensaje de que tiene una promo
                                                If MsgBoxPromocion Then
                                                    MsgBox("¡A solo $" & Val(Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL"))) - Val(ValorPromoMesAplicado) & " !", MsgBoxStyle.Information)
                                                End If
                                            End If

                                            Herramientas.AplicaDescuentoEspecial(TotalArticulosPreorden)
                                            Exit For
                                        End If
                                    Next
                                ' With any other header, each line pairs an article id with its
                                ' own percentage, and tabs are stripped from both parts.
                                Case Else
                                    For Ciclo = 1 To LineasTemporales.Count - 1
                                        ValoresLineas = Split(Trim(LineasTemporales(Ciclo)), "=")
                                        If Replace(Trim(ValoresLineas(0)), vbTab, "") = Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("ARTICULO_ID")) Then
                                            If Val(Replace(Trim(ValoresLineas(1)), vbTab, "")) < DescuentoClienteId Then
                                                ValoresLineas(1) = DescuentoClienteId
                                            End If
                                            ValorPromoMesAplicado = Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL")) - AplicaDescuento(Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL")), Replace(Trim(ValoresLineas(1)), vbTab, ""))
                                            ValorPromoMesAplicado = RedondearPrecio(ValorPromoMesAplicado, 2)

                                            If DtPreordenTemp.Rows.Count - 1 = TotalArticulosPreorden Then 'Compara el ultimo para mostrarle el mensaje de que tiene una promo
                                                If MsgBoxPromocion Then
                                                    MsgBox("Producto en Promoción de $" & Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL")), MsgBoxStyle.Information)
                                                End If
                                            End If

                                            Herramientas.DescuentoEspecial = ValorPromoMesAplicado

                                            If DtPreordenTemp.Rows.Count - 1 = TotalArticulosPreorden Then 'Compara el ultimo para mostrarle el mensaje de que tiene una promo
                                                If MsgBoxPromocion Then
                                                    MsgBox("¡A solo $" & Val(Trim(DtPreordenTemp.Rows(TotalArticulosPreorden)("PRECIO_FINAL"))) - Val(ValorPromoMesAplicado) & " !", MsgBoxStyle.Information)
                                                End If
                                            End If

                                            Herramientas.AplicaDescuentoEspecial(TotalArticulosPreorden)
                                            Exit For
                                        End If
                                    Next
                            End Select
                        End If
                    End If
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the total from scratch as the sum of IMPORTE over DtPreordenTemp, then rounds to
    ''' 2 places. It reflects the table only as of the last reload.
    ''' </summary>
    Public Sub ActuTotalPagar()
        LABEL_TotalPagar.Text = "0.00"
        For Index = 0 To DtPreordenTemp.Rows.Count - 1
            LABEL_TotalPagar.Text = CDbl(LABEL_TotalPagar.Text) + CDbl(Trim(DtPreordenTemp.Rows(Index)("IMPORTE")))
        Next
        LABEL_TotalPagar.Text = RedondearPrecio(LABEL_TotalPagar.Text, 2)
    End Sub

    ''' <summary>
    ''' Linear search of the inventory table by trimmed barcode. On the first match it fills the
    ''' Datos* fields and returns True; with no match it returns False and leaves them unchanged.
    ''' </summary>
    Private Function BuscarArticulo(ByVal Clave As String) As Boolean

        Dim DatosLocalizacion() As String
        DatosLocalizacion = Nothing

        For ItemCount = 0 To DtDatosInventarioDetalle.Rows.Count - 1
            If Trim(DtDatosInventarioDetalle.Rows(ItemCount)("CODIGO_BARRA")) = Clave Then
                DatosProductoId = Trim(DtDatosInventarioDetalle.Rows(ItemCount)("PRODUCTO_ID"))
                DatosArticuloId = Trim(DtDatosInventarioDetalle.Rows(ItemCount)("ARTICULO_ID"))
                DatosDescripcion = Trim(DtDatosInventarioDetalle.Rows(ItemCount)("DESCRIPCION"))
                DatosPrecio = CDbl(Trim(DtDatosInventarioDetalle.Rows(ItemCount)("PRECIO")))

                Try
                    ' The discount is the second dash-separated part of LOCALIZADOR: "A3-15" gives
                    ' 15, "A3" gives 0, and a non-numeric part makes CDbl throw, which also gives
                    ' 0.
                    DatosLocalizacion = Split(Trim(DtDatosInventarioDetalle.Rows(ItemCount)("LOCALIZADOR")), "-")

                    'bloque de descuento
                    If DatosLocalizacion.Count = 0 Then
                        DatosDescuento = 0
                    ElseIf DatosLocalizacion.Count = 1 Then
                        DatosDescuento = 0
                    Else
                        DatosDescuento = CDbl(DatosLocalizacion(1))
                    End If

                Catch ex As Exception
                    DatosDescuento = 0
                End Try

                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Header clicks have RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub DATAGRID_Preorden_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DATAGRID_Preorden.CellClick
        If e.RowIndex >= 0 Then
            LABEL_Num.Text = DATAGRID_Preorden.Rows(e.RowIndex).Cells("NUM").Value
        End If
    End Sub

    Private Sub DataGridView1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DATAGRID_Preorden.KeyPress
        GrabaDato(e.KeyChar)
    End Sub

    Private Sub PICTURE_Buscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Buscar.Click
        MostrarBusqueda()
    End Sub

    Private Sub DATAGRID_Preorden_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DATAGRID_Preorden.CellContentClick

    End Sub

    Private Sub DATAGRID_Preorden_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DATAGRID_Preorden.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub FRAME_Atiende_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRAME_Atiende.Enter

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PICTURE_BuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_BuscarCliente.Click
        BuscaCliente()
    End Sub

    Private Sub PICTURE_BuscarAgente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_BuscarAgente.Click
        BuscaAgente()
    End Sub

    ''' <summary>
    ''' Runs once: the timer disables itself, then sets the general-public customer (ClienteId 0)
    ''' and resets the sale.
    ''' </summary>
    Private Sub TIMER_FormLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_FormLoad.Tick
        TIMER_FormLoad.Enabled = False
        LABEL_Cliente.Text = "VENTA PUBLICO EN GENERAL"
        ClienteId = 0
        LABEL_FechayHora.Text = FechaSistema
        InfoCliente.TEXTBOX_Cliente.Text = LABEL_Cliente.Text
        InfoCliente.TEXTBOX_EstadoCuenta.Text = ""
        InfoCliente.DATAGRID_Direccionenvio.DataSource = Nothing
        InfoCliente.DATAGRID_Facturacion.DataSource = Nothing
        ReiniciaCajaV10()
        MensajePantallaClear()
    End Sub

    Public Sub MensajePantallaClear()
        LABEL_MENSAJE.Text = ""
        LABEL_MENSAJE.Visible = False
    End Sub

    ''' <summary>
    ''' Whatever the Tabla name, this rebuilds PREORDEN_TEMP, dropping and recreating it only when
    ''' the table already exists, and then inserts every row of the given table. The source must
    ''' have all ten columns read below.
    ''' </summary>
    Public Sub ActuDataTableInAccessTable(ByVal DataTableAccess As DataTable, ByVal Tabla As String)
        Dim Ciclo As Integer

        AC_TMP.AbrirConexion(ConexionAccessTMP)

        If AC_TMP.TablaExiste(ConexionAccessTMP, Tabla, 0) Then
            BorrarTabla_PREORDEN_TEMP()
            CrearTabla_PREORDEN_TEMP()
        End If

        For Ciclo = 0 To DataTableAccess.Rows.Count - 1
            ' A failed insert is reported but the loop continues, so a partial sale can be loaded.
            If Not InsertaTabla_PREORDEN_TEMP(DataTableAccess.Rows(Ciclo)("PRODUCTO_ID"), Trim(DataTableAccess.Rows(Ciclo)("ARTICULO_ID")), Trim(DataTableAccess.Rows(Ciclo)("CODIGO_BARRA")), Trim(DataTableAccess.Rows(Ciclo)("LOCALIZADOR")), DataTableAccess.Rows(Ciclo)("CANTIDAD"), DataTableAccess.Rows(Ciclo)("DESCRIPCION"), DataTableAccess.Rows(Ciclo)("UNIDAD"), DataTableAccess.Rows(Ciclo)("PRECIO_NORMAL"), DataTableAccess.Rows(Ciclo)("PRECIO_FINAL"), DataTableAccess.Rows(Ciclo)("IMPORTE")) Then
                MsgBox("Error al Cargar la Tabla " & Tabla, MsgBoxStyle.Critical)
            End If
        Next

        AC_TMP.CerrarConexion()
    End Sub

    Public Sub AbrirVenta()
        ' It is cleared before the dialog so that a value still at 0 afterwards means the cashier
        ' closed the dialog without choosing a sale; then the till is left as it was.
        Dim PreventaAbierta As Integer = DatosPreventa
        DatosPreventa = Nothing

        BuscarPreVentas.ShowDialog()
        If DatosPreventa = Nothing Then
            DatosPreventa = PreventaAbierta

            Exit Sub
        Else
            Dim DataSetXml As New DataSet

            Try
                ' The file and table names match those written by GuardarVenta: prefix plus id,
                ' and a table called "PreVenta" plus id.
                DataSetXml.ReadXml(RutaPreventa & DatosPreventa & ".xml")
                DATAGRID_Preorden.DataSource = DataSetXml.Tables("PreVenta" & DatosPreventa)
                ' The XML rows are copied into PREORDEN_TEMP and re-read, so promotions and totals
                ' work on the temporary table rather than on the XML.
                ActuDataTableInAccessTable(DataSetXml.Tables("PreVenta" & DatosPreventa), "PREORDEN_TEMP")
                DtPreordenTemp = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
                ActuPromocionMensual()
                ActuTotalPagar()
                LABEL_TotalCapturados.Text = DtPreordenTemp.Rows.Count
            Catch ex As Exception
                ' Any failure while reading or applying, not only a missing file, ends up here.
                MsgBox("No se encontro la venta seleccionada. Es probable que se haya movido o borrado", MsgBoxStyle.Critical)
                If MsgBox("¿Desea quitarla de la Lista de Ventas Guardadas?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Removes the sale's row from PREVENTA_CONTROL by its id.
                    If AC_PDV.DeleteInTabla(ConexionAccessPDV, "PREVENTA_CONTROL", "PREVENTA_ID", "INT", DatosPreventa, 0) Then
                        MsgBox("Preventa Borrada de la lista con éxito", MsgBoxStyle.Information)
                        DATAGRID_Preorden.DataSource = Nothing
                        LABEL_TotalCapturados.Text = "0"
                        ActuTotalPagar()
                    Else
                        MsgBox("Error al Borrar la Preventa de la Lista", MsgBoxStyle.Critical)
                        DATAGRID_Preorden.DataSource = Nothing
                        LABEL_TotalCapturados.Text = "0"
                        ActuTotalPagar()
                    End If
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes the current lines to a sale XML file. A new sale gets an id from a fresh
    ''' PREVENTA_CONTROL row; a reopened sale either overwrites its own file or is saved under a new
    ''' id.
    ''' </summary>
    Public Sub GuardarVenta()

        If DATAGRID_Preorden.RowCount = 0 Then
            MsgBox("No puede Guardar Ventas vacías", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If DatosPreventa = Nothing Then
            If MsgBox("¿Desea Guardar esta Venta?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If


        If Not Directory.Exists(Application.StartupPath & "\Data\" & "PreVentas") Then
            MkDir(Application.StartupPath & "\Data\" & "PreVentas")
        End If

        Dim IdPreventa As Integer
        IdPreventa = DatosPreventa

        If IdPreventa = Nothing Then
            ' The inserted control row supplies the id used for the file name and the folio shown
            ' to the cashier.
            IdPreventa = InsertaTabla_PREVENTA_CONTROL("0", LABEL_Cliente.Text, LABEL_TotalPagar.Text)
        Else
            ' Answering Yes keeps the existing id, so the file is overwritten. Answering No offers
            ' a new id instead.
            If MsgBox("Esta venta pertenece a una venta guradada anteriormente, ¿Desea reemplazarla?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                If MsgBox("Desea Guardar Como Otra Venta", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    IdPreventa = InsertaTabla_PREVENTA_CONTROL("0", LABEL_Cliente.Text, LABEL_TotalPagar.Text)
                End If
            End If
        End If

        Dim DataSetXml As New DataSet
        Try
            ' The table name is set so AbrirVenta can find the table by the same name inside the
            ' file.
            DtPreordenTemp.TableName = "PreVenta" & IdPreventa

            DtPreordenTemp.WriteXml(RutaPreventa & IdPreventa & ".xml")
            MsgBox("Venta Grabada con éxito", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Printing is offered only when the flag file holds a number greater than 0.
        If Val(AbrirFileTxt(Application.StartupPath & "\Preventas\ImprimirPreventa.txt")) > 0 Then
            If MsgBox("¿Desea imprimir la preventa?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                EsperaVenta.EsperaValorId = IdPreventa
                EsperaVenta.ExeTimer = "APLICA PREORDEN"

                EsperaVenta.ShowDialog()
            End If
        End If

        MsgBox("El folio para esta preventa es el " & IdPreventa)
    End Sub

    Private Sub PICTURE_AbrirVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_AbrirVenta.Click
        AbrirVenta()
    End Sub

    Private Sub PICTURE_GuardarVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_GuardarVenta.Click
        GuardarVenta()
    End Sub

    Private Sub GroupBox7_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox7.Enter

    End Sub

    Private Sub PICTURE_Nuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Nuevo.Click
        NuevaVenta()
    End Sub

    ''' <summary>
    ''' Tracks the NUM of the current row. With no current row the lookup throws and the value falls
    ''' back to 0.
    ''' </summary>
    Private Sub DATAGRID_Preorden_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DATAGRID_Preorden.SelectionChanged

        Try
            NumRegistroPreorden = DATAGRID_Preorden.Rows(DATAGRID_Preorden.CurrentRow.Index).Cells("NUM").Value
            LABEL_Num.Text = NumRegistroPreorden
        Catch ex As Exception
            NumRegistroPreorden = Nothing
        End Try

        ' A selection spanning more than one cell is refused and the tracked record is cleared.
        If DATAGRID_Preorden.GetCellCount(DataGridViewElementStates.Selected) > 1 Then
            MsgBox("No puede tener seleccionados varios registros.")
            NumRegistroPreorden = Nothing
        End If

    End Sub

    Private Sub LABEL_TotalPagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LABEL_TotalPagar.Click

    End Sub

    ''' <summary>
    ''' Polls for a shipping response file. While it reads as empty the timer is re-armed; once text
    ''' is found, polling stops and each "IMPORTE=value" line is added to the sale.
    ''' </summary>
    Private Sub TIMER_RespuestaPaqueteria_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_RespuestaPaqueteria.Tick
        TIMER_RespuestaPaqueteria.Enabled = False

        If Not AbrirFileTxt(Application.StartupPath & "\RespuestaSemaforo.rsp") = "" Then
            Dim Lineas() As String = Split(AbrirFileTxt(Application.StartupPath & "\RespuestaSemaforo.rsp"), vbCrLf)
            Dim ClaveValor() As String = Nothing

            ' A response of a single line is skipped without re-arming the timer.
            If Lineas.Count > 1 Then
                For Index = 0 To Lineas.Count - 1
                    ClaveValor = Split(Trim(Lineas(Index)), "=")

                    If Trim(ClaveValor(0).ToUpper) = "IMPORTE" Then
                        ' The insurance line uses the amount as normal price, final price and
                        ' importe, with quantity 1.
                        If InsertaTabla_PREORDEN_TEMP(0, 0, "XXXXXXXXXX", 0, 1, "SEGURO DE MERCANCIA", "PIEZA", ClaveValor(1), (ClaveValor(1)), (ClaveValor(1))) Then
                            MsgBox("Paqueteria agregada correctamente", MsgBoxStyle.Information)
                            ActuTablaPreorden()
                            ActuTotalPagar()
                        Else
                            MsgBox("Error al agregar la paquetería", MsgBoxStyle.Critical)
                        End If
                    End If
                Next
            End If
        Else
            TIMER_RespuestaPaqueteria.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Polls for a customer-detail XML file, loads its first table into DtClienteDetalle and, when
    ''' that table has rows, copies the file into the Data folder. A missing or unreadable file
    ''' re-arms the timer to try again.
    ''' </summary>
    Private Sub TIMER_ActCatCliDetalle_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_ActCatCliDetalle.Tick
        TIMER_ActCatCliDetalle.Enabled = False

        If IO.File.Exists(Application.StartupPath & "\ClientesDetalle.xml") Then
            Dim DsClientesDetalle As DataSet = New DataSet

            Try
                DsClientesDetalle.ReadXml(Application.StartupPath & "\ClientesDetalle.xml")
                DtClienteDetalle = DsClientesDetalle.Tables(0)

                If Not DtClienteDetalle.Rows.Count = 0 Then
                    FileCopy(Application.StartupPath & "\ClientesDetalle.xml", Application.StartupPath & "\Data\ClientesDetalle.xml")
                    FileCopy(Application.StartupPath & "\ClientesDetalle.xml", Application.StartupPath & "\Data\ClientesDetalle.xml")
                End If

            Catch ex As Exception
                TIMER_ActCatCliDetalle.Enabled = True
            End Try
        Else
            TIMER_ActCatCliDetalle.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The customer discount label is refreshed whenever the total changes, so it follows a
    ''' customer change once the total is recomputed.
    ''' </summary>
    Private Sub LABEL_TotalPagar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LABEL_TotalPagar.TextChanged
        LABEL_DescuentoCliente.Text = "Descuento al cliente del " & DescuentoClienteId & "%"
    End Sub

    Private Sub PICTURE_InfoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_InfoCliente.Click
        InfoCliente.ShowDialog()
    End Sub

    Private Sub LABEL_DescuentoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LABEL_DescuentoCliente.Click

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
