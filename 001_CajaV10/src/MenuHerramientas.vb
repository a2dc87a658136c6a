' A tools menu form that turns the list box's selected position into an action on the current
' pre-order line shown in CajaV10. The available actions are editing it, deleting it, changing its
' quantity, setting a special customer discount, adding a new product, or enabling a timer.
' SelectedIndexChanged keeps the position in DatosIndexMenu. Enter converts it to a 1-based option
' for AplicaOpcion, and Escape closes the form. Actions that change the temporary table refresh
' CajaV10's list, amount to pay and article count.
Imports System.Windows.Forms

Public Class MenuHerramientas
    ''' <summary>
    ''' Defaults to 0, so pressing Enter before any selection event runs option 1.
    ''' </summary>
    Public DatosIndexMenu As Integer
    Public RespuestaControl As Boolean = False
    Public RespuestaDatoControl As String = ""

    Private Sub LISTBOX_MenuHerramientas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LISTBOX_MenuHerramientas.KeyDown
        Select Case e.KeyValue
            Case System.Windows.Forms.Keys.Enter
                ' SelectedIndex is -1 when nothing is selected, and Enter is ignored in that case.
                If DatosIndexMenu >= 0 Then
                    AplicaOpcion(DatosIndexMenu + 1)
                End If

            Case System.Windows.Forms.Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Opcion is the list position plus one. Most paths reach the final Me.Close, so the menu
    ''' closes after the action; the Exit Sub in option 3 skips that close.
    ''' </summary>
    Sub AplicaOpcion(ByVal Opcion As Integer)
        Dim DatosTMP As New DataTable()

        Select Case Opcion
            Case 1
                EdicionRegistroVenta.ShowDialog()

            Case 3
                Dim Cantidad As String

                Cantidad = InputBox("Escriba la cantidad a modificar:", "Cambiar Cantidad", 1)

                ' Val returns 0 for a cancelled box, blank text or non-numeric text. Any of these
                ' leaves without editing and without closing the menu.
                If Val(Trim(Cantidad)) = 0 Then
                    Exit Sub
                End If

                If Trim(Cantidad) <> "" Then

                    AC_TMP.AbrirConexion(ConexionAccessTMP)
                    ' The line is looked up by the number shown in CajaV10.LABEL_Num.
                    DatosTMP = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP WHERE NUM=" & Val(Trim(CajaV10.LABEL_Num.Text)))

                    If DatosTMP.Rows.Count > 0 Then
                        ' The prices are kept, and the new amount is the final price times the
                        ' quantity, rounded to 2 decimals. For example, 12.5 × 3 gives 37.5.
                        If EditaTabla_PREORDEN_TEMP(Val(Trim(CajaV10.LABEL_Num.Text)), Trim(Cantidad), Trim(DatosTMP.Rows(0)("PRECIO_NORMAL")), Trim(DatosTMP.Rows(0)("PRECIO_FINAL")), RedondearPrecio(Val(Trim(DatosTMP.Rows(0)("PRECIO_FINAL"))) * Val(Trim(Cantidad)), 2)) Then
                            MsgBox("Producto Editado con éxito", MsgBoxStyle.Information)
                        End If
                    Else
                        MsgBox("No se encontró el produto en la lista", MsgBoxStyle.Exclamation)
                    End If

                    ' The refreshes run whether or not the edit succeeded or the row was found.
                    CajaV10.ActuTablaPreorden()
                    CajaV10.ActuTotalPagar()
                    CajaV10.ActuTotalArticulos()
                    AC_TMP.CerrarConexion()
                End If

            Case 2
                If MsgBox("¿Desea elimnar este registro?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The label text is passed unconverted, and the refreshes only run if the
                    ' delete reports success.
                    If EliminaRegistro_PREORDEN_TEMP(CajaV10.LABEL_Num.Text) Then
                        CajaV10.ActuTablaPreorden()
                        CajaV10.ActuTotalPagar()
                        CajaV10.ActuTotalArticulos()
                        MsgBox("Registro Eliminado Correctamente", MsgBoxStyle.Information)
                    End If

                    Me.Close()
                End If

            Case 4
                ' An empty RespuestaSemaforo.rsp is written in the application folder before the
                ' timer is enabled.
                CreaArchivo(Application.StartupPath & "\RespuestaSemaforo.rsp", "", False)

                Try

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                CajaV10.TIMER_RespuestaPaqueteria.Enabled = True

            Case 5
                Dim Datos As String

                Datos = InputBox("Escriba el descuento especial que requiere dar al Cliente (35.98% si es 34% + el 3%):", "Descuento Especial", "")
                ' Stripping "%" lets entries like "12.5%" parse as 12.5. Accepted values run from
                ' 0 to 35.98 inclusive.
                Datos = Trim(Replace(Datos, "%", ""))

                If Datos <> "" Then
                    If Val(Datos) > 35.98 Then
                        MsgBox("No puede otorgar un descuento mayor a 35.98%", MsgBoxStyle.Exclamation)
                    ElseIf Val(Datos) < 0 Then
                        MsgBox("No puede otorgar un descuento menor a 0%", MsgBoxStyle.Exclamation)
                    Else
                        ' The value is stored as a percentage and echoed on CajaV10's label.
                        DescuentoClienteId = Val(Datos)

                        CajaV10.LABEL_DescuentoCliente.Text = "Descuento al cliente del " & DescuentoClienteId & "%"
                    End If
                End If

            Case 6
                Dim Datos As String

                ' This option repeats the prompt, range check and assignment of option 5.
                Datos = InputBox("Escriba el descuento especial que requiere dar al Cliente (35.98% si es 34% + el 3%):", "Descuento Especial", "")
                Datos = Trim(Replace(Datos, "%", ""))

                If Datos <> "" Then
                    If Val(Datos) > 35.98 Then
                        MsgBox("No puede otorgar un descuento mayor a 35.98%", MsgBoxStyle.Exclamation)
                    ElseIf Val(Datos) < 0 Then
                        MsgBox("No puede otorgar un descuento menor a 0%", MsgBoxStyle.Exclamation)
                    Else
                        DescuentoClienteId = Val(Datos)

                        CajaV10.LABEL_DescuentoCliente.Text = "Descuento al cliente del " & DescuentoClienteId & "%"
                    End If
                End If

            Case 7
                ' The flag is reset first so that only a value set while ProductoNuevo is open
                ' counts as a response.
                RespuestaControl = False

                ProductoNuevo.ShowDialog()

                If RespuestaControl Then

                    CajaV10.DatosLectura = Trim(RespuestaDatoControl)
                    ' The trimmed response becomes CajaV10's pending read data, and GrabaDato is
                    ' then called with a carriage-return character.
                    CajaV10.GrabaDato(vbCr)

                    Me.Close()
                End If

            Case 8
                Me.Close()

        End Select

        Me.Close()
    End Sub
    Private Sub LISTBOX_MenuHerramientas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LISTBOX_MenuHerramientas.SelectedIndexChanged
        ' The field is -1 when the selection is cleared.
        DatosIndexMenu = LISTBOX_MenuHerramientas.SelectedIndex
    End Sub

    Private Sub MenuHerramientas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
