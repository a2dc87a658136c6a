''' <summary>
''' Picks the business date for the point-of-sale before work starts. On load a modal wait dialog
''' runs first, then a date is proposed: the single enabled opening if one exists, which also sets
''' FechaSistema and closes the form, otherwise the day after the latest closing, or today when
''' there are no closings. Accept rejects dates before the proposal, asks for confirmation when days
''' are skipped, sets FechaSistema and inserts an opening record. Inconsistent data, such as more
''' than one enabled opening or closing or an open date that is already closed, ends the whole
''' application.
''' </summary>
Public Class FechaSistemaPDV
    Function HayFechaAbierta() As Boolean
        ' Comparing the count with Nothing compares it with zero, so an empty opening table falls
        ' through to False.
        If DataBaseControl.DtApertura.Rows.Count <> Nothing Then

            DataBaseControl.DtAperturaFiltro = DataBaseControl.SelectDataTable(DataBaseControl.DtApertura, "ENABLE=1", "")

            ' Exactly one enabled row counts as an open day; two or more are treated as fatal and
            ' End terminates the application.
            If DataBaseControl.DtAperturaFiltro.Rows.Count = 1 Then
                Return True
            ElseIf DataBaseControl.DtAperturaFiltro.Rows.Count > 1 Then
                MsgBox("Error grave en el Control del Sistema. Existe mas de un día abierto.", MsgBoxStyle.Critical)
                End
            End If

        End If

        Return False
    End Function
    Function FechaAbierta() As Date
        Try
            ' Now is only provisional; every path that does not return the stored date reaches
            ' Return Nothing, which callers read as no open date.
            FechaAbierta = Now
            If HayFechaAbierta() Then
                DataBaseControl.DtAperturaFiltro = DataBaseControl.SelectDataTable(DataBaseControl.DtApertura, "ENABLE=1", "")
                FechaAbierta = DataBaseControl.DtAperturaFiltro.Rows(0).Item("FECHA_APERTURA")
                ' An enabled opening whose date is also among the closings is inconsistent; the
                ' user may repair it through EditaTabla_REGISTRO_APERTURAS with 2, and the
                ' application then ends.
                If FechaCerradaExiste(FechaAbierta) Then
                    MsgBox("Error detectado al validar Fecha de Apertura Activa que ya está cerrada", MsgBoxStyle.Critical)
                    If MsgBox("¿Desea intentar corregir éste problema?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        If DataBaseControl.EditaTabla_REGISTRO_APERTURAS(FechaAbierta, 2) Then
                            MsgBox("Problema Corregido correctamente. Le recomendamos hacer la observación al Departamento de sistemas.", MsgBoxStyle.Information)
                            End
                        End If

                    Else
                        End
                    End If
                Else
                    Return FechaAbierta
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return Nothing
    End Function
    Function FechaCerradaExiste(ByVal FechaCierre As Date) As Boolean
        Try
            ' The filter builds a month/day/year literal between # signs, so 5 March 2024 gives
            ' FECHA_CIERRE=#3/5/2024#.
            DataBaseControl.DtCierreFiltro = DataBaseControl.SelectDataTable(DataBaseControl.DtCierre, "FECHA_CIERRE=#" & FechaCierre.Month & "/" & FechaCierre.Day & "/" & FechaCierre.Year & "#", "")

            If DataBaseControl.DtCierreFiltro.Rows.Count = 1 Then
                Return True
            ElseIf DataBaseControl.DtCierreFiltro.Rows.Count > 1 Then
                MsgBox("Error grave en el Control del Sistema. Existe mas de un día cerrado.", MsgBoxStyle.Critical)
                End
            End If
        Catch ex As Exception

        End Try
        ' Nothing converts to False for a Boolean, so zero matches or a caught exception both mean
        ' not closed.
        Return Nothing
    End Function
    Function FechaAperturaExiste(ByVal FechaApertura As Date) As Boolean
        Try

        Catch ex As Exception

        End Try

    End Function
    Function FechaDisponible() As Date
        Dim FechaUltimoCierre As Date
        Try
            FechaDisponible = FechaAbierta()
            ' Nothing for a Date is its default value, so this tests whether FechaAbierta found an
            ' open day.
            If FechaDisponible = Nothing Then
                If DataBaseControl.DtCierre.Rows.Count = Nothing Then
                    Return Now
                ElseIf DataBaseControl.DtCierre.Rows.Count = 1 Then
                    ' With one closing row the next available day follows it, e.g. a closing on 5
                    ' March proposes 6 March.
                    FechaUltimoCierre = DataBaseControl.DtCierre.Rows(0).Item("FECHA_CIERRE")
                    FechaDisponible = DateAdd(DateInterval.Day, 1, FechaUltimoCierre)
                Else
                    ' With several closings the table is queried again ordered by FECHA_CIERRE, so
                    ' the last row holds the latest closing.
                    DataBaseControl.DtCierreFiltro = DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM REGISTRO_CIERRES ORDER BY FECHA_CIERRE")
                    FechaUltimoCierre = DataBaseControl.DtCierreFiltro.Rows(DataBaseControl.DtCierreFiltro.Rows.Count - 1).Item("FECHA_CIERRE")
                    FechaDisponible = DateAdd(DateInterval.Day, 1, FechaUltimoCierre)
                End If
            Else
                ' An already open day needs no choice: the shared FechaSistema takes it and the
                ' form closes from inside the Load call.
                FechaSistema = FechaDisponible
                Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            End
        End Try
    End Function

    Private Sub FechaSistemaPDV_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        EsperaVenta.ExeTimer = "CARGAR CIERRES Y APERTURAS"
        ' ShowDialog blocks, so FechaDisponible runs only after the wait dialog returns.
        EsperaVenta.ShowDialog()

        DATE_FechaSistema.Value = FechaDisponible()
    End Sub

    Private Sub BOTON_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_Cancelar.Click
        End
    End Sub

    Private Sub BOTON_Aceptar_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_Aceptar.Click
        Dim FechaElegida, FECHAPROPUESTADIA As Date
        Dim DiasDespuesPropuesta As Long

        FechaElegida = DATE_FechaSistema.Value
        FECHAPROPUESTADIA = FechaDisponible()
        ' DateDiff counts whole days from proposal to choice: a proposal of 6 March and a choice
        ' of 8 March give 2.
        DiasDespuesPropuesta = DateDiff(DateInterval.Day, FECHAPROPUESTADIA, FechaElegida)

        If DiasDespuesPropuesta < 0 Then
            MsgBox("No puede Abrir una fecha anterior a la que propone el sistema.", MsgBoxStyle.Exclamation)
            If MsgBox("¿Desea regresar a la fecha propuesta?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                DATE_FechaSistema.Value = FechaDisponible()
            End If
        Else
            ' Zero days, the proposal itself, skips the confirmation; answering Yes cancels the
            ' opening, No continues.
            If DiasDespuesPropuesta <> Nothing Then
                If MsgBox("El día seleccionado cerrará las aperturas de los días anteriores. ¿Desea cancelar la apertura de " & DiasDespuesPropuesta & " dia(s) despues de la última apertura?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            FechaSistema = DATE_FechaSistema.Value

            ' The opening row stores Sucursal, the current totals and their difference computed
            ' with Val; a failed insert ends the application.
            If DataBaseControl.InsertaTabla_REGISTRO_APERTURAS(Sucursal, TotalVentasCorte(), TotalEfectivoCorte(), (Val(TotalVentasCorte) - (Val(TotalEfectivoCorte))), 0, 1, DATE_FechaSistema.Value, 1) Then

            Else
                MsgBox("Error al registrar la fecha del sistema.", MsgBoxStyle.Critical)
                End
            End If

            MsgBox("Apertura de Sucursal generada con éxito", MsgBoxStyle.Information)
            Me.Close()
        End If
    End Sub
End Class
