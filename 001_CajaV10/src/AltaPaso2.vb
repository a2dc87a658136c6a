''' <summary>
''' Collects a client's names, sex, birth state and birth date, pre-filled from a CURP lookup whose
''' results sit in the shared Control_CURP fields. Paso1 must be set before the form opens. On load
''' the form first shows AltaPaso2_Curp modally, then for "Mexicano" or "Extranjero" copies the
''' lookup values into the controls. BOTON_ConsultarCurp builds a query from the controls, fetches
''' the page through HttpPageCodeV11 and stores both the page and its validation result in
''' Control_CURP. Enter in any input runs Aplicar, which opens AltaPaso3 once a CURP exists, while
''' Escape clears the fields and the lookup results and closes the form.
''' </summary>
Public Class AltaPaso2

    ''' <summary>
    ''' Compared with "Mexicano", "Extranjero" and "Empresa". Any other value, including Nothing,
    ''' leaves the fields unfilled on load and sends Aplicar to the branch that does not preset
    ''' AltaPaso3's search text.
    ''' </summary>
    Public Paso1 As String

    Public Sub LimpiaTodos()
        TEXTBOX_Nombres.Clear()
        TEXTBOX_PrimApe.Clear()
        TEXTBOX_SegApe.Clear()
        COMBO_Sexo.Text = ""
        COMBO_LugNac.Text = ""
        ' Refresh only repaints the picker, so its Value is kept from before.
        DateTime_FecNac.Refresh()
    End Sub
    Public Sub TodosReadOnly(ByVal RO As Boolean)
        TEXTBOX_Nombres.ReadOnly = RO
        TEXTBOX_PrimApe.ReadOnly = RO
        TEXTBOX_SegApe.ReadOnly = RO
    End Sub
    Public Sub TodosEnable(ByVal Enable As Boolean)
        COMBO_Sexo.Enabled = Enable
        COMBO_LugNac.Enabled = Enable
        DateTime_FecNac.Enabled = Enable
        BOTON_ConsultarCurp.Enabled = Enable
    End Sub

    Private Sub AltaCliente()

    End Sub

    Public Sub Aplicar()
        Dim Existe As Boolean = False

        ' Both the CURP from the lookup and the CURP box must be non-empty. "And" evaluates both
        ' sides, so neither test is skipped.
        If Control_CURP.CURP_Gob <> "" And TEXTBOX_CURP.Text <> "" Then
            If Paso1 = "Mexicano" Then
                ' For Mexicano the next step's search box is preset before the modal dialog opens.
                ' The other branch opens it with whatever text it already holds.
                AltaPaso3.TEXTBOX_Buscar.Text = "México"
                AltaPaso3.ShowDialog()
            Else
                AltaPaso3.ShowDialog()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Every input control's KeyDown forwards here, so Enter and Escape act the same from any
    ''' field. F4 and F5 are matched but do nothing.
    ''' </summary>
    Public Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Enter
                Aplicar()

            Case Keys.Escape
                LimpiaTodos()
                TodosReadOnly(False)
                TodosEnable(True)
                ' LlenaDatosCliente copies only non-empty Control_CURP values, so blanking them
                ' keeps a later opening from refilling this lookup's data.
                Control_CURP.CURP_Gob = ""
                Control_CURP.NOMBRE_Gob = ""
                Control_CURP.PATERNO_Gob = ""
                Control_CURP.MATERNO_Gob = ""
                Control_CURP.SEXO_Gob = ""
                Control_CURP.FECHA_NAC_Gob = ""
                Control_CURP.EDO_NAC_Gob = ""
                Me.Close()

            Case Keys.F4

            Case Keys.F5

        End Select

    End Sub

    ''' <summary>
    ''' Walks every 1-based position of the page text, looking for a marker made of a field name, a
    ''' quote and " value=". The value starts after the marker and its opening quote and runs to the
    ''' next quote. Each found value is compared with its control. The function returns True when
    ''' nothing differed, which includes empty input or a page with no markers.
    ''' </summary>
    Public Function DatosCompare_to_TEXTBOX(ByVal CodigoWeb As String) As Boolean
        Dim DatosCoinciden As Boolean
        Dim comilla As String
        Dim lngTamaño As Long
        Dim SpBus As String
        Dim I As Integer
        Dim intFIndex As Integer
        Dim IIndex As Integer
        Dim J As Integer

        comilla = Chr(34)
        DatosCoinciden = True

        lngTamaño = Len(CodigoWeb)
        For I = 1 To lngTamaño

            ' Worked example: the marker is 9+1+7 = 17 characters. With I = 100 it fills positions
            ' 100–116, the opening quote is at 117 and the value starts at 118 = I+18. A closing
            ' quote at 122 gives length 122-100-18 = 4.
            If Mid(CodigoWeb, I, 17) = "strNombre" & comilla & " value=" Then
                intFIndex = I + 18
                ' Exit For leaves only this inner loop and the outer scan goes on. Once
                ' DatosCoinciden is False, no later field sets it back to True.
                For IIndex = intFIndex To Len(CodigoWeb)
                    If Mid(CodigoWeb, IIndex, 1) = comilla Then
                        If TEXTBOX_Nombres.Text <> Mid(CodigoWeb, I + 18, IIndex - I - 18) Then
                            DatosCoinciden = False
                            Exit For
                        End If
                        Exit For
                    End If
                Next
            ElseIf Mid(CodigoWeb, I, 25) = "strPrimerApellido" & comilla & " value=" Then
                intFIndex = I + 26
                For IIndex = intFIndex To Len(CodigoWeb)
                    If Mid(CodigoWeb, IIndex, 1) = comilla Then
                        If TEXTBOX_PrimApe.Text <> Mid(CodigoWeb, I + 26, IIndex - I - 26) Then
                            DatosCoinciden = False
                            Exit For
                        End If
                        Exit For
                    End If
                Next
            ElseIf Mid(CodigoWeb, I, 24) = "strSegundoAplido" & comilla & " value=" Then
                intFIndex = I + 25
                For IIndex = intFIndex To Len(CodigoWeb)
                    If Mid(CodigoWeb, IIndex, 1) = comilla Then
                        If TEXTBOX_SegApe.Text <> Mid(CodigoWeb, I + 25, IIndex - I - 25) Then
                            DatosCoinciden = False
                            Exit For
                        End If
                        Exit For
                    End If
                Next
            ElseIf Mid(CodigoWeb, I, 15) = "strSexo" & comilla & " value=" Then
                intFIndex = I + 16
                For IIndex = intFIndex To Len(CodigoWeb)
                    If Mid(CodigoWeb, IIndex, 1) = comilla Then
                        If COMBO_Sexo.Text <> Mid(CodigoWeb, I + 16, IIndex - I - 16) Then
                            DatosCoinciden = False
                            Exit For
                        End If
                        Exit For
                    End If
                Next
            ElseIf Mid(CodigoWeb, I, 17) = "strCveEnt" & comilla & " value=" Then
                intFIndex = I + 18
                For IIndex = intFIndex To Len(CodigoWeb)
                    If Mid(CodigoWeb, IIndex, 1) = comilla Then

                        ' The value is matched against each combo item from its fourth character
                        ' on. An item's first two characters are what the query sends as
                        ' sEntidadA.
                        SpBus = Mid(CodigoWeb, I + 18, IIndex - I - 18)
                        For J = 0 To COMBO_LugNac.Items.Count - 1
                            If SpBus = Mid(COMBO_LugNac.Items.Item(J), 4) Then
                                ' A mismatch is recorded only when a matching item exists and is
                                ' not the one shown. If no item matches, this field counts as
                                ' agreeing.
                                If COMBO_LugNac.Text <> COMBO_LugNac.Items.Item(J) Then
                                    DatosCoinciden = False
                                    Exit For
                                End If


                                Exit For
                            End If
                        Next


                        Exit For
                    End If
                Next
            ElseIf Mid(CodigoWeb, I, 26) = "strFechanacimiento" & comilla & " value=" Then
                intFIndex = I + 27
                For IIndex = intFIndex To Len(CodigoWeb)
                    If Mid(CodigoWeb, IIndex, 1) = comilla Then
                        ' CDate parses with the current culture and throws InvalidCastException on
                        ' text it cannot read, which ends the whole comparison.
                        If DateTime_FecNac.Value <> CDate(Mid(CodigoWeb, I + 27, IIndex - I - 27)) Then
                            DatosCoinciden = False
                            Exit For
                        End If
                        Exit For
                    End If
                Next
            ElseIf Mid(CodigoWeb, I, 15) = "strCurp" & comilla & " value=" Then
                intFIndex = I + 16
                For IIndex = intFIndex To Len(CodigoWeb)
                    If Mid(CodigoWeb, IIndex, 1) = comilla Then
                        Exit For
                    End If
                Next
            End If
        Next


        Return DatosCoinciden
    End Function

    ''' <summary>
    ''' Copies only non-empty lookup values, so a field the lookup left blank keeps what the user
    ''' typed.
    ''' </summary>
    Public Sub LlenaDatosCliente()
        Dim SpBus As String
        Dim I As Integer

        If Control_CURP.CURP_Gob <> "" Then TEXTBOX_CURP.Text = Control_CURP.CURP_Gob
        If Control_CURP.NOMBRE_Gob <> "" Then TEXTBOX_Nombres.Text = Control_CURP.NOMBRE_Gob
        If Control_CURP.PATERNO_Gob <> "" Then TEXTBOX_PrimApe.Text = Control_CURP.PATERNO_Gob
        If Control_CURP.MATERNO_Gob <> "" Then TEXTBOX_SegApe.Text = Control_CURP.MATERNO_Gob
        If Control_CURP.SEXO_Gob <> "" Then COMBO_Sexo.Text = Control_CURP.SEXO_Gob

        If Control_CURP.EDO_NAC_Gob <> "" Then
            SpBus = Control_CURP.EDO_NAC_Gob
            ' The loop does not stop at a match, so when several items share the same text from
            ' the fourth character on, the last one wins.
            For I = 0 To COMBO_LugNac.Items.Count - 1

                If SpBus = Mid(COMBO_LugNac.Items.Item(I), 4) Then
                    COMBO_LugNac.Text = COMBO_LugNac.Items.Item(I)
                End If
            Next
        End If
        ' CDate throws if the stored birth date text is not a date in the current culture.
        If Control_CURP.FECHA_NAC_Gob <> "" Then DateTime_FecNac.Value = CDate(Control_CURP.FECHA_NAC_Gob)

    End Sub

    Private Sub AltaPaso2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        FRAME_Aplicar.Visible = False
        ' ShowDialog blocks until the CURP dialog closes, so Control_CURP is filled before the
        ' branch below reads it.
        AltaPaso2_Curp.ShowDialog() 'Consulta de CURP

        If Paso1 = "Mexicano" Or Paso1 = "Extranjero" Then
            LlenaDatosCliente()
        ElseIf Paso1 = "Empresa" Then

            If Control_CURP.RFC_Fiscal = "" Then

            End If

        End If


    End Sub


    Private Sub PICTURE_Aplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Aplicar.Click
        Aplicar()

    End Sub

    Private Sub BOTON_ConsultarCurp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_ConsultarCurp.Click
        Dim flag As Boolean = False

        flag = Control_CURP.ValidaDigVerifCURP(TEXTBOX_CURP.Text)

        Dim oPCV11 As New HttpPageCodeV11

        Dim Fecha6Dig As String
        Dim Dia As String
        Dim Mes As String
        Dim Anio As String
        Dim CadenaUrl As String


        ' Day comes from characters 5–6 and month from characters 3–4 of GeneraFecha6Dig's result.
        ' The year is taken from the picker as the full year number.
        Fecha6Dig = GeneraFecha6Dig(DateTime_FecNac.Value)
        Dia = Mid(Fecha6Dig, 5, 2)
        Mes = Mid(Fecha6Dig, 3, 2)

        Anio = DateTime_FecNac.Value.Year

        ' sEntidadA takes the first two characters of the birth-state text and sSexoA the first
        ' character of the sex text. strTipo is always "A".
        CadenaUrl = "http://consultas.curp.gob.mx/CurpSP/curp1.do?strPrimerApellido=" & TEXTBOX_PrimApe.Text & _
            "&strSegundoAplido=" & TEXTBOX_SegApe.Text & _
            "&strNombre=" & TEXTBOX_Nombres.Text & _
            "&strdia=" & Dia & _
            "&strmes=" & Mes & _
            "&stranio=" & Anio & _
            "&sEntidadA=" & Mid(COMBO_LugNac.Text, 1, 2) & _
            "&sSexoA=" & Mid(COMBO_Sexo.Text, 1, 1) & _
            "&strTipo=A"

        ' The fetched page is kept in Control_CURP together with ValidaCodeGobCURP's result, for
        ' other forms to read.
        Control_CURP.CodeCurp = oPCV11.Code(CadenaUrl)
        Control_CURP.RespValidaCurp = Control_CURP.ValidaCodeGobCURP(Control_CURP.CodeCurp)

        ' ExeTimer is set before ShowDialog so the wait dialog knows which task it is running once
        ' it opens.
        EsperaVenta.ExeTimer = "CONSULTA CURP"
        EsperaVenta.ShowDialog()


    End Sub

    ''' <summary>
    ''' Each input control's KeyDown handler below only forwards to KeyDownPress.
    ''' </summary>
    Private Sub TEXTBOX_Nombres_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Nombres.KeyDown
        KeyDownPress(e)

    End Sub

    Private Sub TEXTBOX_Nombres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_Nombres.KeyPress
        If e.KeyChar <> vbCr Or e.KeyChar <> vbLf Then
            FiltraLetrasMayus(e, True)
        End If

    End Sub

    Private Sub TEXTBOX_Nombres_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Nombres.TextChanged

    End Sub

    Private Sub TEXTBOX_PrimApe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_PrimApe.KeyDown
        KeyDownPress(e)

    End Sub

    Private Sub TEXTBOX_PrimApe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_PrimApe.KeyPress
        If e.KeyChar <> vbCr Or e.KeyChar <> vbLf Then
            FiltraLetrasMayus(e, True)
        End If

    End Sub

    Private Sub TEXTBOX_PrimApe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_PrimApe.TextChanged

    End Sub

    Private Sub TEXTBOX_SegApe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_SegApe.KeyDown
        KeyDownPress(e)

    End Sub

    Private Sub TEXTBOX_SegApe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_SegApe.KeyPress
        If e.KeyChar <> vbCr Or e.KeyChar <> vbLf Then
            FiltraLetrasMayus(e, True)
        End If
    End Sub

    Private Sub TEXTBOX_SegApe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_SegApe.TextChanged

    End Sub

    Private Sub COMBO_Sexo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles COMBO_Sexo.KeyDown
        KeyDownPress(e)

    End Sub

    Private Sub COMBO_Sexo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_Sexo.SelectedIndexChanged

    End Sub

    Private Sub COMBO_LugNac_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles COMBO_LugNac.KeyDown
        KeyDownPress(e)

    End Sub

    Private Sub COMBO_LugNac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_LugNac.SelectedIndexChanged

    End Sub

    Private Sub DateTime_FecNac_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTime_FecNac.KeyDown
        KeyDownPress(e)

    End Sub

    Private Sub DateTime_FecNac_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime_FecNac.ValueChanged

    End Sub

    Private Sub TEXTBOX_CURP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_CURP.KeyDown
        KeyDownPress(e)

    End Sub

    Private Sub TEXTBOX_CURP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_CURP.TextChanged

    End Sub

    Private Sub BOTON_ConsultarCurp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BOTON_ConsultarCurp.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub PICTURE_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Cancelar.Click
        ' Cancels as Escape does, clearing the lookup's results too.
        KeyDownPress(New KeyEventArgs(Keys.Escape))

    End Sub
End Class
