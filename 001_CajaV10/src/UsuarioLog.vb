Imports EvvaRia.EvvaRia.AccesoEBS
Public Class UsuarioLog
    Dim DtVenta As New DataTable
    Dim ValidaactuInv As Boolean = True
    Public ContadorActuInv As Integer = 0

    Private Sub TIMER_ActualizaInventario_Tick(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles TIMER_ActualizaInventario.Tick
        TIMER_ActualizaInventario.Enabled = False

        Dim ContadorPrevio As Integer = ContadorActuInv
        ' Each tick processes exactly one row. A successful ActualizaInventario already advances
        ' ContadorActuInv, so the snapshot only adds one when it did not, for example on a failure
        ' or an unpaid order; without it the same row would be retried forever. Example: counter
        ' 4, failure, so it becomes 5.
        If Not ActualizaInventario() Then
            ' Once cleared, ValidaactuInv stays False for the rest of the run, because nothing
            ' here sets it back to True, so one bad row turns the final message into the error
            ' one.
            ValidaactuInv = False
        End If
        If ContadorActuInv = ContadorPrevio Then ContadorActuInv += 1
        Label1.Text = ContadorActuInv

        ' Label2 holds the target row count; the timer re-arms until the counter reaches it.
        If ContadorActuInv <> Val(Label2.Text) Then
            TIMER_ActualizaInventario.Enabled = True
        Else
            If ValidaactuInv = True Then
                MsgBox("Todo con exito")
            Else
                MsgBox("Error grave al actualizar el inventario")
            End If

        End If

    End Sub
    ''' <summary>
    ''' With ORDEN_ID 0 it works on the DtVenta row at ContadorActuInv and advances that counter
    ''' itself on success. Otherwise it works on the given order and product and leaves the counter
    ''' alone. It returns True when the order is not paid, so nothing is changed and the row is
    ''' still treated as handled.
    ''' </summary>
    Function ActualizaInventario(Optional ByVal ORDEN_ID As Integer = 0, Optional ByVal PRODUCTO_ID As Integer = 0) As Boolean
        Try
            Dim DtPC As New DataTable
            Dim i As Integer = 0
            Dim Ventas As String = "0"
            Dim Diferencias As String = "0"
            Dim Flag As Boolean = True

            ' This first read is replaced by the query in either branch before it is used.
            DtPC = AC_CTG.QueryExe(ConexionAccessCTG, "SELECT * FROM PRODUCTOS_CONTROL")
            If ORDEN_ID = 0 Then

                If ValidaOrdenPagada(DtVenta.Rows(ContadorActuInv)("ORDEN_ID"), True) = True Then
                    DtPC = AC_CTG.QueryExe(ConexionAccessCTG, "SELECT * FROM PRODUCTOS_CONTROL WHERE PRODUCTO_ID=" & DtVenta.Rows(ContadorActuInv)("PRODUCTO_ID"))
                    Flag = False
                    If DtPC.Rows.Count = 1 Then
                        ' Adds one sale to the stored count and recomputes the difference.
                        ' Example: VENTAS 7 and CAPTURADOS 20 give Ventas 8 and Diferencias 12.
                        Ventas = Val(Trim(DtPC.Rows(0)("VENTAS"))) + 1
                        Diferencias = Val(Trim(DtPC.Rows(0)("CAPTURADOS"))) - Val(Ventas)
                        Flag = True 'CAMBIO
                    End If
                    Flag = True
                    If Flag = True Then
                        If Not EditaTabla_AfectaInventarioPorVenta_PRODUCTOS_CONTROL("PRODUCTO_ID=" & DtVenta.Rows(ContadorActuInv)("PRODUCTO_ID"), _
                                                                      Ventas, Diferencias) Then
                            Flag = False
                        Else
                            ' Marks only this sale record, matched by NUM, with state 2 once the
                            ' product row was updated.
                            EditaEnable_REGISTRO_VENTA("NUM=" & DtVenta.Rows(ContadorActuInv)("NUM"), 2)
                            ContadorActuInv += 1
                        End If

                    End If
                End If

            Else

                If ValidaOrdenPagada(ORDEN_ID, True) = True Then
                    DtPC = AC_CTG.QueryExe(ConexionAccessCTG, "SELECT * FROM PRODUCTOS_CONTROL")
                    Flag = False
                    For i = 0 To DtPC.Rows.Count - 1
                        ' Takes the first product row whose id matches; if none matches, Flag
                        ' stays False and nothing is written.
                        If DtPC.Rows(i)("PRODUCTO_ID") = PRODUCTO_ID Then
                            Ventas = Val(Trim(DtPC.Rows(i)("VENTAS"))) + 1
                            Diferencias = Val(Trim(DtPC.Rows(i)("CAPTURADOS"))) - Val(Ventas)
                            Flag = True
                            Exit For
                        End If
                    Next

                    If Flag = True Then
                        If Not EditaTabla_AfectaInventarioPorVenta_PRODUCTOS_CONTROL("PRODUCTO_ID=" & PRODUCTO_ID, _
                                                                      Ventas, Diferencias) Then
                            Flag = False
                        Else
                            ' Marks every sale record of the order, matched by ORDEN_ID, with
                            ' state 2.
                            EditaEnable_REGISTRO_VENTA("ORDEN_ID=" & ORDEN_ID, 2)

                        End If

                    End If
                End If
            End If
            Return Flag
        Catch ex As Exception
            ' Any exception is shown to the user and reported as a failed row, so the timer loop
            ' still moves on.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Recomputes a product's totals from scratch rather than adding one sale. VENTAS becomes the
    ''' number of REGISTRO_VENTA rows for the product, and the difference is CAPTURADOS minus that
    ''' count. Example: 20 captured and 5 rows give 5 and 15.
    ''' </summary>
    Function CalcularInventario(ByVal DtPDI As DataTable, _
                                   ByVal i As Integer)
        ' This local table hides the class-level DtVenta used by the other timer.
        Dim DtVenta As New DataTable

        Dim Flag As Boolean = True
        'CANTIDAD= Contar todos los registros iguales al ID
        DtVenta = AC_CTG.QueryExe(ConexionAccessCTG, "SELECT NUM,PRODUCTO_ID FROM REGISTRO_VENTA WHERE PRODUCTO_ID=" & DtPDI.Rows(i)("PRODUCTO_ID"))
        'ACTUALIZA PRODUCTOS_CONTROL
        If Not EditaTabla_AfectaInventarioPorVenta_PRODUCTOS_CONTROL("PRODUCTO_ID=" & DtPDI.Rows(i)("PRODUCTO_ID"), _
                                       DtVenta.Rows.Count, _
                                       Val(Trim(DtPDI.Rows(i)("CAPTURADOS"))) - (DtVenta.Rows.Count)) Then
            MsgBox("ERROR EN LA FUNCION QUE AFECTA INVENTARIO", vbCritical)
            Flag = False
        End If
        Return Flag
    End Function

    Private Sub BOTON_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_Aceptar.Click
        ValidaUsuario()
    End Sub

    ''' <summary>
    ''' Ends the whole application rather than only closing the login form.
    ''' </summary>
    Private Sub BOTON_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_Cancelar.Click
        End
    End Sub

    ''' <summary>
    ''' A successful login closes this form; Login has already enabled the menus for Admin.
    ''' </summary>
    Private Sub ValidaUsuario()
        If SeguridadControl.Login(TEXTBOX_Usuario.Text, TEXTBOX_Password.Text) Then
            Me.Close()
        Else
            MsgBox("El usuario o contraseña no son válidos", vbCritical)
        End If
    End Sub

    Private Sub TEXTBOX_Password_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Password.KeyPress

        If e.KeyChar = vbCr Or e.KeyChar = vbLf Then
            ' Replacing the key with Chr(0) stops Enter from reaching the text box before the
            ' login attempt.
            e.KeyChar = Chr(0)
            ValidaUsuario()
        End If
    End Sub

    Private Sub TEXTBOX_Password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Password.TextChanged

    End Sub

    Private Sub UsuarioLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TEXTBOX_Usuario.Text = ""
        TEXTBOX_Password.Text = ""
    End Sub

    Dim DtPDI As New DataTable
    ''' <summary>
    ''' Unlike the other timer, this one always advances by one row per tick, whether the recount
    ''' succeeded or failed, and it uses the same Label2 target.
    ''' </summary>
    Private Sub TIMER_CalculaInventario_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_CalculaInventario.Tick
        'PARTE 2 ACTUALIZAR INVENTARIO
        TIMER_CalculaInventario.Enabled = False

        Label1.Text = ContadorActuInv

        If Not CalcularInventario(DtPDI, ContadorActuInv) Then
            ValidaactuInv = False
        End If
        ContadorActuInv += 1

        If ContadorActuInv <> Val(Label2.Text) Then
            TIMER_CalculaInventario.Enabled = True
        Else
            If ValidaactuInv = True Then
                MsgBox("Todo con exito")
            Else
                MsgBox("Error grave al actualizar el inventario")
            End If

        End If

    End Sub

End Class
