' Shows one customer's name and splits the customer detail table into a shipping grid and a
' billing grid that display only name, address and tax-ID columns. Keystrokes from the form and
' its text boxes all go through KeyDownPress. Escape closes the form. F2 starts the external
' AltaTitularELLEZA program for a BILL_TO holder, after checking a 12-character bank reference if
' one is typed. F3 starts the same program for a SHIP_TO holder. The displayed data comes from
' shared state (CajaV10.LABEL_Cliente, DtClienteDetalle, ClienteId), so the values present when
' the form loads or the key is pressed decide the outcome.
Imports System.Windows.Forms

Public Class InfoCliente

    ''' <summary>
    ''' Shared key dispatcher that compares e.KeyValue with Keys constants; any key other than
    ''' Escape, F2 or F3 does nothing.
    ''' </summary>
    Sub KeyDownPress(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            'Alta Titular Modo CFDI v3.2
            Case Keys.Escape
                Me.Close()
            Case Keys.F2

                Dim DigitoVerificador As Integer
                DigitoVerificador = 0
                Dim ReferenciaBancaria As String

                ' InputBox returns an empty string when the user cancels or leaves the box blank,
                ' and both cases launch the program without a reference.
                ReferenciaBancaria = InputBox("Si tiene a la mano la ReferenciaBancaria del Cliente, escribala a continuación:", _
                                  "Referencia Bancaria para Depositos", _
                                  "")

                If ReferenciaBancaria <> "" Then
                    ' The trim runs after the emptiness test, so input of only spaces trims to ""
                    ' and is then rejected by the length check.
                    ReferenciaBancaria = Trim(ReferenciaBancaria)
                    If Len(ReferenciaBancaria) = 12 Then

                        ' The first 11 characters go to DigVerReferencia, and the result is turned
                        ' into an integer through Val and CInt. That integer must equal the 12th
                        ' character, for example a reference ending in 5 passes only if
                        ' DigVerReferencia of its first 11 characters gives 5. Val of a non-digit
                        ' 12th character gives 0.
                        DigitoVerificador = CInt(Val(DigVerReferencia(Mid(ReferenciaBancaria, 1, 11))))
                        If DigitoVerificador = Val(Mid(ReferenciaBancaria, 12, 1)) Then
                            ' The argument is ClienteId, the site-use code and the reference
                            ' joined by "|", for example "1234|BILL_TO|123456789015". Shell does
                            ' not wait for the program to finish.
                            Shell(Application.StartupPath & "\AltaTitularELLEZA.exe " & ClienteId & "|" & "BILL_TO" & "|" & ReferenciaBancaria, AppWinStyle.NormalFocus)
                        Else
                            ' A wrong check digit shows the message and leaves without launching
                            ' anything.
                            MsgBox("Esta referencia no es válida. Verifíquela nuevamente", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    Else
                        ' Any trimmed length other than 12 is rejected the same way.
                        MsgBox("Esta referencia no es válida. Verifíquela nuevamente", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Else
                    ' The trailing "|" keeps the same three-field layout with an empty reference,
                    ' so a reference is optional.
                    Shell(Application.StartupPath & "\AltaTitularELLEZA.exe " & ClienteId & "|" & "BILL_TO" & "|", AppWinStyle.NormalFocus)
                End If


            Case Keys.F3
                ' The shipping holder is launched without asking for a reference.
                Shell(Application.StartupPath & "\AltaTitularELLEZA.exe " & ClienteId & "|" & "SHIP_TO" & "|", AppWinStyle.NormalFocus)
        End Select
    End Sub

    Private Sub InfoCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub InfoCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    'PUESTO AL GUSTO... 
    Private Sub InfoCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The customer name is copied from the label on the CajaV10 form, and the
        ' account-statement box starts empty.
        TEXTBOX_Cliente.Text = CajaV10.LABEL_Cliente.Text
        TEXTBOX_EstadoCuenta.Text = ""

        ' When the detail table has no rows, neither grid is bound and both stay empty.
        If DtClienteDetalle.Rows.Count <> 0 Then

            ' The same SITE_USE_CODE values, SHIP_TO and BILL_TO, are the ones passed to the
            ' external program by F3 and F2.
            DATAGRID_Direccionenvio.DataSource = SelectDataTable(DtClienteDetalle, " SITE_USE_CODE='SHIP_TO'", "")
            DATAGRID_Facturacion.DataSource = SelectDataTable(DtClienteDetalle, " SITE_USE_CODE='BILL_TO'", "")

            Try
                Try
                    ' Every column is hidden first, and then a fixed set is shown again by name,
                    ' so any new column in the table stays hidden.
                    For i As Integer = 0 To DATAGRID_Direccionenvio.Columns.Count - 1
                        DATAGRID_Direccionenvio.Columns(i).Visible = False
                    Next
                Catch ex As Exception
                End Try


                Try
                    For i As Integer = 0 To DATAGRID_Facturacion.Columns.Count - 1
                        DATAGRID_Facturacion.Columns(i).Visible = False
                    Next
                Catch ex As Exception
                End Try

                Try
                    Try
                        ' Each name is shown in its own Try, so a column missing from the table is
                        ' skipped without stopping the rest. Only the billing grid also shows
                        ' CUST_ACCT_SITE_ID.
                        DATAGRID_Facturacion.Columns("CUST_ACCT_SITE_ID").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("CURP").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("RFC").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("CODIGO_POSTAL").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("ESTADO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("DELEGACION_MUNICIPIO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("CIUDAD").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("NUMERO_INTERNO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("NUMERO_EXTERNO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("CALLE").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Facturacion.Columns("NOMBRE").Visible = True
                    Catch ex As Exception
                    End Try

                Catch ex As Exception
                End Try

                Try
                    Try
                        ' The shipping grid shows the same columns as billing, except for
                        ' CUST_ACCT_SITE_ID.
                        DATAGRID_Direccionenvio.Columns("CURP").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("RFC").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("CODIGO_POSTAL").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("ESTADO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("DELEGACION_MUNICIPIO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("CIUDAD").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("NUMERO_INTERNO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("NUMERO_EXTERNO").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("CALLE").Visible = True
                    Catch ex As Exception
                    End Try
                    Try
                        DATAGRID_Direccionenvio.Columns("NOMBRE").Visible = True
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try

        End If


    End Sub

    Private Sub TEXTBOX_Cliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_Cliente.KeyDown
        ' The text boxes forward their keys as well, so Escape, F2 and F3 work whichever box has
        ' focus.
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Cliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_Cliente.TextChanged

    End Sub

    Private Sub TEXTBOX_EstadoCuenta_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXTBOX_EstadoCuenta.KeyDown
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_EstadoCuenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_EstadoCuenta.TextChanged

    End Sub

    Private Sub TEXTBOX_Facturación_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        KeyDownPress(e)
    End Sub

    Private Sub TEXTBOX_Facturación_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TEXTBOX_Envío_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        KeyDownPress(e)
    End Sub
End Class
