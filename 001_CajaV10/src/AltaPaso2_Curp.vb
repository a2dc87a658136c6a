''' <summary>
''' Collects an optional RFC and CURP for a new record and validates them before the form closes.
''' Aplicar checks the RFC first: its length picks the person or company layout, then it checks the
''' letter and digit runs and parses the embedded date. It then checks the CURP's check digit,
''' fetches the government CURP query page with HttpPageCodeV11, parses it with ValidaCodeGobCURP
''' and waits in the EsperaVenta dialog. Results go to shared values such as RFC_Fiscal and
''' CURP_Gob. Enter in either box or on the form runs Aplicar, and Escape clears the CURP_Gob-family
''' values and unlocks AltaPaso2's fields.
''' </summary>
Public Class AltaPaso2_Curp
    Sub Aplicar()
        Dim FechaRFCValida As Boolean = False
        Dim FechaRFC As Date = Nothing
        If TEXTBOX_RFC.Text <> "" Then
            Select Case Len(TEXTBOX_RFC.Text)
                ' A person's RFC has 13 characters (four letters, then six digits). A company's
                ' has 12 (three letters, then six digits). Any other length, or a length that
                ' doesn't match AltaPaso2.Paso1, leaves FechaRFCValida False and shows the
                ' warning.
                Case 13
                    If AltaPaso2.Paso1 = "Mexicano" Or AltaPaso2.Paso1 = "Extranjero" Then
                        If ValidaSoloLetras(Mid(TEXTBOX_RFC.Text, 1, 4), "") = True Then
                            If ValidaSoloNumeros((Mid(TEXTBOX_RFC.Text, 5, 6)), "") = True Then
                                Try
                                    ' Characters 9-10, 7-8 and 5-6 are joined with slashes into
                                    ' day/month/year, and CDate parses them with the current
                                    ' culture. For example, digits 850317 give "17/03/85". An
                                    ' impossible date such as month 13 throws, and the Catch
                                    ' leaves FechaRFCValida False.
                                    FechaRFC = CDate((Mid(TEXTBOX_RFC.Text, 9, 2)) & "/" & Mid(TEXTBOX_RFC.Text, 7, 2) & "/" & (Mid(TEXTBOX_RFC.Text, 5, 2)))
                                    FechaRFCValida = True
                                    RFC_Fiscal = Trim(TEXTBOX_RFC.Text)
                                Catch ex As Exception
                                    FechaRFCValida = False
                                End Try
                            End If
                        End If
                    Else
                        FechaRFCValida = False
                    End If
                Case 12
                    If AltaPaso2.Paso1 = "Empresa" Then
                        If ValidaSoloLetras(Mid(TEXTBOX_RFC.Text, 1, 3), "") Then
                            If ValidaSoloNumeros(Mid(TEXTBOX_RFC.Text, 4, 6), "") Then
                                Try
                                    ' This uses the same date build as the 13-character case,
                                    ' shifted one place left because the prefix has three letters,
                                    ' so the digits start at character 4.
                                    FechaRFC = CDate((Mid(TEXTBOX_RFC.Text, 8, 2)) & "/" & Mid(TEXTBOX_RFC.Text, 6, 2) & "/" & (Mid(TEXTBOX_RFC.Text, 4, 2)))
                                    FechaRFCValida = True
                                    ' As for a person, RFC_Fiscal is set only after the embedded date parses.
                                    RFC_Fiscal = Trim(TEXTBOX_RFC.Text)
                                Catch ex As Exception
                                    FechaRFCValida = False
                                End Try
                            End If
                        End If
                    Else
                        FechaRFCValida = False
                    End If
            End Select
            ' The empty True branch lets a valid RFC fall through to the CURP step. A blank RFC
            ' skips this whole check and leaves RFC_Fiscal unchanged.
            If FechaRFCValida = True Then

            Else
                MsgBox("Este RFC no es válido. Verifique nuevamente o deje en blanco", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' PageWebCode is created even when the CURP box is blank.
        Dim PageWebCode As New HttpPageCodeV11
        If TEXTBOX_CURP.Text <> "" Then
            ValidaCapturaCURP = ValidaDigVerifCURP(TEXTBOX_CURP.Text)
            ' The check-digit result is a string, so three casings of "true" are accepted.
            If ValidaCapturaCURP = "TRUE" Or ValidaCapturaCURP = "True" Or ValidaCapturaCURP = "true" Then
                ' The typed CURP is appended to the query string as entered, and the returned page
                ' text is kept in CodeCurp for parsing.
                CodeCurp = PageWebCode.Code("http://consultas.curp.gob.mx/CurpSP/curp2.do?strCurp=" & TEXTBOX_CURP.Text & "&strTipo=B")
                RespValidaCurp = ValidaCodeGobCURP(CodeCurp)
                ' ExeTimer tells the modal wait dialog which task it is waiting on. ShowDialog
                ' blocks until that dialog closes.
                EsperaVenta.ExeTimer = "CONSULTA CURP"
                EsperaVenta.ShowDialog()
                ' If CURP_Gob is still empty after the dialog, this form stays open so the user
                ' can edit the CURP or press Escape.
                If CURP_Gob = "" Then
                    Exit Sub
                Else
                    Me.Close()
                End If
            Else
                MsgBox("La Curp Capturada no es válida. Verifique nuevamente o deje en blanco", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' This is reached when the CURP is blank and the RFC is blank or valid.
        Me.Close()
        Exit Sub
    End Sub
    ''' <summary>
    ''' The RFC box, the CURP box and the form itself all route their key presses here.
    ''' </summary>
    Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Enter
                Aplicar()
            Case Keys.Escape
                AltaPaso2.TodosReadOnly(False)
                AltaPaso2.TodosEnable(True)
                ' These values are cleared so that skipping this step leaves no lookup values from
                ' an earlier attempt.
                CURP_Gob = ""
                NOMBRE_Gob = ""
                PATERNO_Gob = ""
                MATERNO_Gob = ""
                SEXO_Gob = ""
                FECHA_NAC_Gob = ""
                EDO_NAC_Gob = ""
                Me.Close()
            ' F4 and F5 are caught and do nothing.
            Case Keys.F4, Keys.F5
                Exit Sub

        End Select
    End Sub
    Private Sub TEXTBOX_RFC_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_RFC.KeyDown
        KeyDownPress(e)
    End Sub
    Private Sub TEXTBOX_RFC_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_RFC.KeyPress
        ' Typed characters go through FiltraDatCURP, the same filter the CURP box uses.
        If e.KeyChar <> vbCr Or e.KeyChar <> vbLf Then
            FiltraDatCURP(e)
        End If
    End Sub

    Private Sub TEXTBOX_RFC_TextChanged(sender As System.Object, e As System.EventArgs) Handles TEXTBOX_RFC.TextChanged

    End Sub

    Private Sub TEXTBOX_CURP_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_CURP.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_CURP_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_CURP.KeyPress
        If e.KeyChar <> vbCr Or e.KeyChar <> vbLf Then
            FiltraDatCURP(e)
        End If
    End Sub

    Private Sub TEXTBOX_CURP_TextChanged(sender As System.Object, e As System.EventArgs) Handles TEXTBOX_CURP.TextChanged

    End Sub

    Private Sub PICTURE_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Cancelar.Click

    End Sub

    Private Sub AltaPaso2_Curp_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub AltaPaso2_Curp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The prompts set on load match KeyDownPress: Enter applies and Escape skips.
        LABEL_TextoAltaPaso1.Text = "Si tienes alguno de estos datos, escríbelo(s) y presiona 'Enter'."
        LABEL_AltaPaso2.Text = "Si no tienes ninguno, presiona 'Escape'"
    End Sub

    Private Sub PICTURE_Aplicar_Click(sender As System.Object, e As System.EventArgs) Handles PICTURE_Aplicar.Click
        ' Clicking the apply image runs the same validation as pressing Enter.
        Aplicar()
    End Sub
End Class
