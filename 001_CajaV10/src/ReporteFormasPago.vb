''' <summary>
''' Shows the payment records for the chosen day, totals them by payment type and builds a summary
''' ticket that is shown in a message box. Loading the form or changing the date resets the four
''' total labels to "0" and then calls CargarDatos. CargarDatos uses those label texts as running
''' sums, removes rows from other days and binds what is left to the grid. The print button reads
''' the grid, so the ticket reflects the last load.
''' </summary>
Public Class ReporteFormasPago
    Public Sub CargarDatos()
        Dim Tabla As New DataTable
        Dim Fecha As Date
        ' Every enabled record is fetched whatever its date; the date filter is applied in the
        ' loop below.
        Tabla = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS WHERE ENABLE>0")
        ' On an empty result, printing is disabled and the grid keeps whatever source it had
        ' before.
        If Tabla.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar en este día")
            BOTON_Imprimir.Enabled = False
            Exit Sub
        End If
        For Renglon = 0 To Tabla.Rows.Count - 1
            Fecha = Trim(Tabla.Rows(Renglon).Item("FECHA_REGISTRO"))
            ' The two comparisons together mean the record falls on the picker's calendar day;
            ' time of day is ignored.
            If (Fecha.Date >= DATE_FechaSistema.Value.Date) And Fecha.Date <= DATE_FechaSistema.Value.Date Then
                If Trim(Tabla.Rows(Renglon).Item("FORMA_PAGO")) = "EFECTIVO" Then
                    ' The label text is the accumulator, so callers must reset it to "0" first or
                    ' old totals carry over.
                    LABEL_TotalEfectivo.Text = CType(LABEL_TotalEfectivo.Text, Double) + CType(Trim(Tabla.Rows(Renglon).Item("IMPORTE")), Double)
                ElseIf Trim(Tabla.Rows(Renglon).Item("FORMA_PAGO")) = "TARJETA" Then
                    LABEL_TotalTarjeta.Text = CType(LABEL_TotalTarjeta.Text, Double) + CType(Trim(Tabla.Rows(Renglon).Item("IMPORTE")), Double)
                ElseIf Trim(Tabla.Rows(Renglon).Item("FORMA_PAGO")) = "ELECTRONICO" Then
                    LABEL_Totalelectronico.Text = CType(LABEL_Totalelectronico.Text, Double) + CType(Trim(Tabla.Rows(Renglon).Item("IMPORTE")), Double)
                End If
                ' Recomputed after each matching row, e.g. 100 cash plus 50 card gives 150; other
                ' payment types add nothing.
                LABEL_TotalVenta.Text = CType(LABEL_TotalEfectivo.Text, Double) + CType(LABEL_TotalTarjeta.Text, Double) + CType(LABEL_Totalelectronico.Text, Double)
            Else
                ' A bound grid does not show deleted rows, so only the chosen day's records
                ' appear.
                Tabla.Rows(Renglon).Delete()
            End If
        Next
        DATAGRID_Venta.DataSource = Tabla
        BOTON_Imprimir.Enabled = True
    End Sub
    Private Sub ReporteFormasPago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DATE_FechaSistema.Value = CType(FechaSistema, Date)
        LABEL_TotalVenta.Text = "0"
        LABEL_TotalEfectivo.Text = "0"
        LABEL_TotalTarjeta.Text = "0"
        LABEL_Totalelectronico.Text = "0"
        CargarDatos()
    End Sub

    Private Sub DATE_FechaSistema_ValueChanged(sender As Object, e As EventArgs) Handles DATE_FechaSistema.ValueChanged
        LABEL_TotalVenta.Text = "0"
        LABEL_TotalEfectivo.Text = "0"
        LABEL_TotalTarjeta.Text = "0"
        LABEL_Totalelectronico.Text = "0"
        CargarDatos()
    End Sub

    Private Sub BOTON_Cancelar_Click(sender As Object, e As EventArgs) Handles BOTON_Cancelar.Click
        Me.Close()
    End Sub

    Private Sub BOTON_Imprimir_Click(sender As Object, e As EventArgs) Handles BOTON_Imprimir.Click
        Dim Reporte As String = ""
        Reporte = EncabezadoTicket
        Reporte = Reporte & "Fecha: " & FechaSistema & "   " & "Hora:" & Replace(TimeString, "-", ":") & vbCrLf
        ' If any of the three values is zero or not numeric, 1 is printed for all three.
        If Val(UnidadNegocio) = 0 Or Val(Canal) = 0 Or Val(Sucursal) = 0 Then
            Reporte = Reporte & "Negocio: " & 1 & "     Canal: " & 1 & "     Sucursal:" & 1 & vbCrLf
        Else
            Reporte = Reporte & "Negocio: " & UnidadNegocio & "     Canal: " & Canal & "     Sucursal:" & Sucursal & vbCrLf
        End If
        If Val(Caja) = 0 Then
            ' This changes the shared Caja value itself, not just this ticket.
            Caja = 1
        End If
        Reporte = Reporte & "Caja: " & Caja & vbCrLf
        Reporte = Reporte & "Usuario: " & UsuarioActivo.UserName & vbCrLf
        Reporte = Reporte & "Detalle:" & vbCrLf
        Reporte = Reporte & "****************************************"
        For Renglon = 0 To DATAGRID_Venta.RowCount - 1
            Reporte = Reporte & vbCrLf & Trim(DATAGRID_Venta.Rows(Renglon).Cells("TICKED_ID").Value) & " = " & Trim(DATAGRID_Venta.Rows(Renglon).Cells("FORMA_PAGO").Value) & " = " & Trim(DATAGRID_Venta.Rows(Renglon).Cells("IMPORTE").Value)
        Next
        Reporte = Reporte & vbCrLf & "****************************************" & vbCrLf & vbCrLf
        MsgBox(Reporte)
    End Sub
End Class
