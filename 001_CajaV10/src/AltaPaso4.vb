''' <summary>
''' Fourth registration step: state and municipality from SEPOMEX. The lists are loaded by the
''' EsperaVenta tasks "CARGAR ESTADOS" (on opening), "CARGAR MUNICIPIOS" (when the state changes)
''' and "FILTRA CODIGO POSTAL" (Enter in the postal code), which read and fill this form's
''' controls. Enter or the apply picture opens AltaPaso5.
''' </summary>
Public Class AltaPaso4

    ''' <summary>
    ''' Set by AltaPaso3 to the chosen country (the search text when no row is current) before
    ''' ShowDialog.
    ''' </summary>
    Public Paso3 As String

    Public ConexionSepomex As String = DataBaseControl.AC_PDV.Conexion(Application.StartupPath & "\Data\DB_Sepomex.mdb", "", "")

    ''' <summary>
    ''' True while EsperaVenta is showing for this form. Its tasks set COMBO_LugNac.Text, which
    ''' raises SelectedIndexChanged, and EsperaVenta can't be shown again while it is showing.
    ''' </summary>
    Private EsperaAbierta As Boolean = False

    ''' <summary>
    ''' Runs one EsperaVenta task and returns True when it ended without error.
    ''' </summary>
    Function EjecutaEspera(ByVal Tarea As String) As Boolean
        If EsperaAbierta Then Return False
        EsperaAbierta = True
        Try
            EsperaVenta.ExeTimer = Tarea
            EsperaVenta.ShowDialog()
        Finally
            EsperaAbierta = False
        End Try
        Return EsperaVenta.EsperaTimerProceso And Not EsperaVenta.EsperaTimerError
    End Function

    Public Sub Aplicar()
        If Trim(COMBO_LugNac.Text) = "" Or Trim(COMBO_Municipio.Text) = "" Then
            MsgBox("Elija el Estado y el Municipio.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' AltaPaso5 reloads its country, state and municipality lists in its Load, so only the
        ' postal code is handed on; AltaPaso5 looks it up when its state box is entered.
        AltaPaso5.TEXTBOX_CodigoPostal.Text = Trim(TEXTBOX_CodigoPostal.Text)
        AltaPaso5.ShowDialog()
    End Sub

    Public Sub KeyDownPress(ByVal e As KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Enter
                Aplicar()
            Case Keys.Escape
                Me.Close()
            Case Keys.F4
            Case Keys.F5
        End Select
    End Sub

    Private Sub AltaPaso4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PICTURE_Aplicar.ImageLocation = Application.StartupPath & "\" & ConfiguracionIconos.IconoAplicar
        PICTURE_Cancelar.ImageLocation = Application.StartupPath & "\" & ConfiguracionIconos.IconoCancelar
        LABEL_Pais.Text = "País: " & Paso3

        TEXTBOX_CodigoPostal.Text = ""
        TEXTBOX_Buscar.Text = ""
        ' The state set by "CARGAR ESTADOS" doesn't load its municipalities while EsperaVenta is
        ' showing, so they are loaded here.
        If EjecutaEspera("CARGAR ESTADOS") Then
            EjecutaEspera("CARGAR MUNICIPIOS")
        End If
    End Sub

    Private Sub COMBO_LugNac_SelectedIndexChanged(sender As Object, e As EventArgs) Handles COMBO_LugNac.SelectedIndexChanged
        EjecutaEspera("CARGAR MUNICIPIOS")
    End Sub

    Private Sub TEXTBOX_Buscar_TextChanged(sender As Object, e As EventArgs) Handles TEXTBOX_Buscar.TextChanged
        ' Lists the municipalities of the state that contain the text, and keeps the municipality
        ' shown. "FILTRA CODIGO POSTAL" changes this box after setting state and municipality, so
        ' the list follows the new state.
        Dim DtMunicipios As DataTable = DataBaseControl.AC_PDV.QueryExe(ConexionSepomex, "SELECT MUNICIPIO FROM MUNICIPIOS WHERE TRIM(ESTADO)='" & Replace(Trim(COMBO_LugNac.Text), "'", "''") & "' AND MUNICIPIO LIKE '%" & Replace(TEXTBOX_Buscar.Text, "'", "''") & "%'")
        If DtMunicipios Is Nothing Then Exit Sub
        Dim Municipio As String = Trim(COMBO_Municipio.Text)
        COMBO_Municipio.Items.Clear()
        For index = 0 To DtMunicipios.Rows.Count - 1
            COMBO_Municipio.Items.Add(Trim(DtMunicipios.Rows(index).Item("MUNICIPIO")))
        Next
        COMBO_Municipio.Text = Municipio
    End Sub

    Private Sub TEXTBOX_CodigoPostal_KeyDown(sender As Object, e As KeyEventArgs) Handles TEXTBOX_CodigoPostal.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If Trim(TEXTBOX_CodigoPostal.Text) <> "" Then
                EjecutaEspera("FILTRA CODIGO POSTAL")
            End If
        Else
            KeyDownPress(e)
        End If
    End Sub

    Private Sub COMBO_LugNac_KeyDown(sender As Object, e As KeyEventArgs) Handles COMBO_LugNac.KeyDown
        ' Enter and Esc on an open list only close the list.
        If Not COMBO_LugNac.DroppedDown Then KeyDownPress(e)
    End Sub

    Private Sub COMBO_Municipio_KeyDown(sender As Object, e As KeyEventArgs) Handles COMBO_Municipio.KeyDown
        If Not COMBO_Municipio.DroppedDown Then KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Buscar_KeyDown(sender As Object, e As KeyEventArgs) Handles TEXTBOX_Buscar.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub PICTURE_Aplicar_Click(sender As Object, e As EventArgs) Handles PICTURE_Aplicar.Click
        Aplicar()
    End Sub

    Private Sub PICTURE_Cancelar_Click(sender As Object, e As EventArgs) Handles PICTURE_Cancelar.Click
        Me.Close()
    End Sub
End Class
