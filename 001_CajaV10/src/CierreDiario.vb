''' <summary>
''' Drives the end-of-day close for the system date. On load it checks earlier closings for that
''' date, which can only be redone after a permission prompt, then calls RegistrarCierre.
''' RegistrarCierre reads REGISTRO_PAGOS, sums the day's payments into the total labels, shows them
''' in the grid and enables Aceptar only when no payment is still at ENABLE=1. Aceptar runs
''' CerrarVenta, which saves the closing, writes and prints a text report, and closes each distinct
''' ticket in the grid. The labels and grid are shared state: CerrarVenta relies on what
''' RegistrarCierre left in them.
''' </summary>
Public Class CierreDiario
    Private Sub BOTON_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_Cancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' ENABLE is read as three states: 1 means the cash cut is still pending (blocks the close), 2
    ''' means it was cut and can be closed, and 0 means cancelled (never counted).
    ''' </summary>
    Private Sub RegistrarCierre()
        Dim rs_PagosDelDias As System.Data.DataTable = New DataTable
        Dim FechaVenta As Date
        rs_PagosDelDias = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS")
        ' With no payments at all, answering Yes only shows a message and No just returns, so
        ' Aceptar stays disabled either way.
        If rs_PagosDelDias.Rows.Count = 0 Then
            Select Case MsgBox("No hay venta que cerrar, ¿Desea cerrar en Ceros?", MsgBoxStyle.YesNo)

                Case MsgBoxResult.Yes
                    MsgBox("No aplica para esta version")
                    Exit Sub
            End Select
        ElseIf rs_PagosDelDias.Rows.Count = 1 Then
            ' A single row is judged alone. At ENABLE=2 nothing is summed or shown, so the totals
            ' stay at "0" and Aceptar stays disabled.
            If rs_PagosDelDias.Rows(0)("ENABLE") = 1 Then
                MsgBox("No se ha hecho corte de caja. Debe hacer corte de caja antes de cerrar el día")
                Exit Sub
            ElseIf rs_PagosDelDias.Rows(0)("ENABLE") = 2 Then

            ElseIf rs_PagosDelDias.Rows(0)("ENABLE") = 0 Then
                Select Case MsgBox("La unica venta está cancelada.No hay venta que cerrar, ¿Desea cerrar en Ceros?", MsgBoxStyle.YesNo)

                    Case MsgBoxResult.Yes
                        MsgBox("No aplica para esta version")
                        Exit Sub
                End Select
            End If
        Else
            ' With several rows, any pending (ENABLE=1) payment sends control to the Else branch,
            ' which shows the cut-ready rows but blocks the close.
            rs_PagosDelDias = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=1")
            If rs_PagosDelDias.Rows.Count = 0 Then
                rs_PagosDelDias = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=2")
                If rs_PagosDelDias.Rows.Count = 0 Then
                    Select Case MsgBox("No hay venta que cerrar, ¿Desea cerrar en Ceros?", MsgBoxStyle.YesNo)

                        Case MsgBoxResult.Yes
                            MsgBox("No aplica para esta version")
                            Exit Sub
                    End Select
                Else
                    For i = 0 To rs_PagosDelDias.Rows.Count - 1
                        FechaVenta = Trim(CStr(rs_PagosDelDias.Rows(i)("FECHA_REGISTRO")))
                        ' Both bounds use the same date, so only payments made on the selected
                        ' system day pass.
                        If FechaVenta.Date >= DATE_FechaSistema.Value.Date And FechaVenta.Date <= DATE_FechaSistema.Value.Date Then
                            ' Payment forms other than these three add to no total, yet their rows
                            ' stay in the grid.
                            If Trim(CStr(rs_PagosDelDias.Rows(i)("FORMA_PAGO"))) = "EFECTIVO" Then
                                ' Each running total is read back from its label with CDbl, which
                                ' is why Load must first set the labels to "0". For example,
                                ' EFECTIVO 100 then 100 gives "200".
                                LABEL_TotalEfectivo.Text = CDbl(LABEL_TotalEfectivo.Text) + CDbl(Trim(CStr(rs_PagosDelDias.Rows(i)("IMPORTE"))))
                            ElseIf Trim(CStr(rs_PagosDelDias.Rows(i)("FORMA_PAGO"))) = "TARJETA" Then
                                LABEL_TotalTarjeta.Text = CDbl(LABEL_TotalTarjeta.Text) + CDbl(Trim(CStr(rs_PagosDelDias.Rows(i)("IMPORTE"))))
                            ElseIf Trim(CStr(rs_PagosDelDias.Rows(i)("FORMA_PAGO"))) = "ELECTRONICO" Then
                                LABEL_Totalelectronico.Text = CDbl(LABEL_Totalelectronico.Text) + CDbl(Trim(CStr(rs_PagosDelDias.Rows(i)("IMPORTE"))))
                            End If
                            ' The grand total is recomputed after every row. For example, efectivo
                            ' 200 plus tarjeta 50.5 plus electronico 0 gives "150.5" only after
                            ' the tarjeta row, and "250.5" at the end.
                            LABEL_TotalVenta.Text = CDbl(LABEL_TotalEfectivo.Text) + CDbl(LABEL_TotalTarjeta.Text) + CDbl(LABEL_Totalelectronico.Text)
                        Else
                            ' Marking rows from other days as deleted keeps them out of the grid.
                            ' CerrarVenta later builds its ticket list from the grid, so these
                            ' tickets are not closed.
                            rs_PagosDelDias.Rows(i).Delete()
                        End If
                    Next
                    DATAGRID_Venta.DataSource = rs_PagosDelDias
                    BOTON_Aceptar.Enabled = True
                End If
            Else
                ' This re-query replaces the ENABLE=1 result, so the grid previews only cut-ready
                ' payments while the message explains why Aceptar is off.
                rs_PagosDelDias = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=2")
                For i = 0 To rs_PagosDelDias.Rows.Count - 1
                    FechaVenta = Trim(CStr(rs_PagosDelDias.Rows(i)("FECHA_REGISTRO")))
                    If FechaVenta.Date >= DATE_FechaSistema.Value.Date And FechaVenta.Date <= DATE_FechaSistema.Value.Date Then
                        If Trim(CStr(rs_PagosDelDias.Rows(i)("FORMA_PAGO"))) = "EFECTIVO" Then
                            LABEL_TotalEfectivo.Text = CDbl(LABEL_TotalEfectivo.Text) + CDbl(Trim(CStr(rs_PagosDelDias.Rows(i)("IMPORTE"))))
                        ElseIf Trim(CStr(rs_PagosDelDias.Rows(i)("FORMA_PAGO"))) = "TARJETA" Then
                            LABEL_TotalTarjeta.Text = CDbl(LABEL_TotalTarjeta.Text) + CDbl(Trim(CStr(rs_PagosDelDias.Rows(i)("IMPORTE"))))
                        ElseIf Trim(CStr(rs_PagosDelDias.Rows(i)("FORMA_PAGO"))) = "ELECTRONICO" Then
                            LABEL_Totalelectronico.Text = CDbl(LABEL_Totalelectronico.Text) + CDbl(Trim(CStr(rs_PagosDelDias.Rows(i)("IMPORTE"))))
                        End If
                        LABEL_TotalVenta.Text = CDbl(LABEL_TotalEfectivo.Text) + CDbl(LABEL_TotalTarjeta.Text) + CDbl(LABEL_Totalelectronico.Text)
                    Else
                        rs_PagosDelDias.Rows(i).Delete()
                    End If
                Next
                MsgBox("No se ha hecho corte de caja. Debe hacer corte de caja antes de cerrar el día")
                BOTON_Aceptar.Enabled = False
                DATAGRID_Venta.DataSource = rs_PagosDelDias
            End If
        End If
    End Sub

    Private Sub BOTON_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_Aceptar.Click
        CerrarVenta()
    End Sub
    Private Sub CierreDiario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Totals start as "0" because RegistrarCierre adds to them through CDbl.
        DATE_FechaSistema.Value = CDate(FechaSistema)
        LABEL_TotalVenta.Text = "0"
        LABEL_TotalEfectivo.Text = "0"
        LABEL_TotalTarjeta.Text = "0"
        LABEL_Totalelectronico.Text = "0"
        BOTON_Aceptar.Enabled = False
        Dim rs_Cierres As System.Data.DataTable = New DataTable
        Dim FechaCierre As Date = Nothing

        rs_Cierres = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_CIERRES")
        ' The wait dialog is modal, so the checks below run only after it closes.
        EsperaVenta.ExeTimer = "CARGAR CIERRES Y APERTURAS"
        EsperaVenta.ShowDialog()

        ' A closing already stored for the system date needs the permission text before the day
        ' can be closed again. Any other input stops the load before RegistrarCierre runs.
        If rs_Cierres.Rows.Count = 1 Then
            FechaCierre = CDate(rs_Cierres.Rows(0)("FECHA_CIERRE"))
            If FechaCierre.Date = DATE_FechaSistema.Value.Date Then
                If InputBox("Requiere permisos para Cerrar este día", "Requiere Permisos") <> "PERMISO_PLACEHOLDER" Then
                    MsgBox("Esta Fecha ya tiene un Cierre, no puede cerrar 2 veces un día", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If
            RegistrarCierre()
            Exit Sub
        ElseIf rs_Cierres.Rows.Count > 1 Then
            ' The prompt appears once per stored closing that matches the date. A wrong answer on
            ' any of them exits.
            For i As Integer = 0 To rs_Cierres.Rows.Count - 1
                FechaCierre = CDate(rs_Cierres.Rows(i)("FECHA_CIERRE"))
                If FechaCierre.Date = DATE_FechaSistema.Value.Date Then
                    If InputBox("Requiere permisos para Cerrar este día", "Requiere Permisos") <> "PERMISO_PLACEHOLDER" Then
                        MsgBox("Esta Fecha ya tiene un Cierre, no puede cerrar 2 veces un día", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                End If
            Next
            RegistrarCierre()
        Else
            RegistrarCierre()
        End If

    End Sub
    ''' <summary>
    ''' The progress bar steps 25 to 100 through the stages. Any failure after the closing row is
    ''' inserted leaves that row in place and only shows a message.
    ''' </summary>
    Public Sub CerrarVenta()
        BAR_CerrarVenta.Value = 25

        ' The trailing 1 and 1 are passed as stated. The totals go in as the label strings
        ' computed by RegistrarCierre.
        If InsertaTabla_REGISTRO_CIERRES(Sucursal, LABEL_TotalVenta.Text, LABEL_TotalEfectivo.Text, LABEL_TotalTarjeta.Text, LABEL_Totalelectronico.Text, 1, DATE_FechaSistema.Value, 1) Then
            Dim VentasNoRepetidas() As Integer = Nothing
            Dim ArrayPos As Integer = 0
            Dim IsPresent = False
            BAR_CerrarVenta.Value = 30
            ' Collects each distinct TICKED_ID from the visible grid rows with a linear search.
            ' For example, tickets 7, 7, 9 yield {7, 9}, so each sale is closed once even with
            ' several payments.
            For i As Integer = 0 To DATAGRID_Venta.RowCount - 1
                If VentasNoRepetidas Is Nothing Then
                    IsPresent = False
                Else
                    IsPresent = False
                    For j As Integer = 0 To VentasNoRepetidas.Count - 1
                        If VentasNoRepetidas(j) = DATAGRID_Venta.Rows(i).Cells("TICKED_ID").Value Then
                            IsPresent = True
                        End If
                    Next
                End If

                If IsPresent = False Then
                    ' The array grows by one slot per new ticket. ReDim Preserve keeps the earlier
                    ' entries.
                    ReDim Preserve VentasNoRepetidas(ArrayPos)
                    VentasNoRepetidas(ArrayPos) = DATAGRID_Venta.Rows(i).Cells("TICKED_ID").Value
                    ArrayPos = ArrayPos + 1
                End If
            Next
            BAR_CerrarVenta.Value = 40
            If Not IO.Directory.Exists(Application.StartupPath & "\Cierres") Then

                MkDir(Application.StartupPath & "\Cierres")
            End If
            Dim RutaCierre As String
            Dim CierreText = ""
            ' The same date appears on both sides of "_Al_", with slashes removed from its
            ' culture-formatted text. A second close of the same day overwrites the same file name
            ' unless CreaArchivo does otherwise.
            RutaCierre = Application.StartupPath & "\Cierres\Cierre_" & Replace(DATE_FechaSistema.Value.Date, "/", "") & "_Al_" & Replace(DATE_FechaSistema.Value.Date, "/", "") & ".cre"
            ' The report starts with the ticket header file, then adds the time, caja, the four
            ' totals and a signature line.
            CierreText = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\EncabezadoTicket.txt") & vbNewLine & vbNewLine
            CierreText = CierreText & "Cierre al " & FechaSistema & " a las " & Replace(TimeString, "-", ":") & vbNewLine & vbNewLine
            CierreText = CierreText & "Caja " & Caja & "   Usuario: Master" & vbNewLine & vbNewLine
            CierreText = CierreText & "SISTEMA" & vbNewLine
            CierreText = CierreText & "---------------------------------------------" & vbNewLine
            CierreText = CierreText & "VentaTotal=" & LABEL_TotalVenta.Text & vbNewLine
            CierreText = CierreText & "TotalEfectivo=" & LABEL_TotalEfectivo.Text & vbNewLine
            CierreText = CierreText & "TotalTarjeta=" & LABEL_TotalTarjeta.Text & vbNewLine
            CierreText = CierreText & "TotalElectronico=" & LABEL_Totalelectronico.Text & vbNewLine
            CierreText = CierreText & "---------------------------------------------" & vbNewLine & vbNewLine
            CierreText = CierreText & vbNewLine & vbNewLine & vbNewLine & vbNewLine
            CierreText = CierreText & vbNewLine & "          ________________" & vbNewLine
            CierreText = CierreText & vbNewLine & "                FIRMA"
            CierreText = CierreText & vbNewLine & vbNewLine & vbNewLine
            ArchivosControl.CreaArchivo(RutaCierre, CierreText, False)
            BAR_CerrarVenta.Value = 50
            Dim continuar As Boolean = True
            Try
                ' If the grid had no rows, VentasNoRepetidas is still Nothing. The Count call then
                ' throws into the Catch, which sets continuar False. Every ticket is attempted
                ' even after one fails.
                For k As Integer = 0 To VentasNoRepetidas.Count - 1
                    If Not RegistraCierreVenta(VentasNoRepetidas(k)) Then
                        continuar = False
                    End If
                Next
            Catch ex As Exception
                continuar = False
            End Try

            BAR_CerrarVenta.Value = 60
            If continuar Then
                BAR_CerrarVenta.Value = 70
                ' A failed apertura update is reported, but printing and the close still go ahead.
                If Not EditaTabla_REGISTRO_APERTURAS(DATE_FechaSistema.Value, 2) Then
                    MsgBox("Error al actualizar las aperturas. Le recomendamos hacer la observación al Departamento de sistemas.", MsgBoxStyle.Critical)
                End If
                ' Imprimir closes this form. The End that follows then terminates the whole
                ' application after a successful close.
                Imprimir(CierreText)
                BAR_CerrarVenta.Value = 100
                MsgBox("Cierre hecho correctamente")
                End
            Else
                MsgBox("Hubo un error al Terminar el Cierre de la Venta", MsgBoxStyle.Critical)
            End If
        Else
            MsgBox("Error al hacer el cierre")
        End If
    End Sub
    ''' <summary>
    ''' Sends the text to the mini printer at RutaPrinter, cuts the paper and closes the form.
    ''' </summary>
    Public Sub Imprimir(ByVal CierreText As String)
        MiniPrinterControlV10.ImprimirTextoMiniPrinterV10(CierreText, RutaPrinter, "EPSON")
        MiniPrinterControlV10.CortarPapelMiniPrinterV10(RutaPrinter, "EPSON")
        Me.Close()
    End Sub


End Class
