''' <summary>
''' Fills the module-wide icon strings, each empty until CargaIconos runs, from key=value lines read
''' through AbrirFileTxt. Call CargaIconos before reading the fields, since keys that are absent
''' leave their field empty.
''' </summary>
Module ConfiguracionIconos
    Public IconoCancelar As String = ""
    Public IconoGuardar As String = ""
    Public IconoAbrir As String = ""
    Public IconoAplicar As String = ""
    Public IconoHerramientas As String = ""
    Public IconoBuscar As String = ""
    Public IconoImprimir As String = ""
    Public IconoConexionExterna As String = ""

    Public Sub CargaIconos()
        Dim Datos As String
        Dim Separar() As String
        Dim Separar2() As String

        Try
            Datos = AbrirFileTxt(Application.StartupPath & "\IconosConfig.cfg")
            Separar = Split(Datos, vbCrLf)
            ' A missing file gives an empty string, which Split turns into one element, so loading
            ' stops with every icon empty; a one-line file also stops here.
            If Separar.Count = 1 Then
                Exit Sub
            End If
            For I = 0 To Separar.Count - 1
                Separar2 = Split(Separar(I), "=")
                ' Keys match regardless of case, e.g. "imprimir=x.png" sets IconoImprimir to
                ' "x.png"; unknown keys are ignored and a later duplicate overwrites an earlier
                ' one.
                Select Case Separar2(0).ToUpper
                    Case "IMPRIMIR"
                        ' A value containing "=" splits into more than two parts, so that line is
                        ' skipped.
                        If Separar2.Count = 2 Then
                            IconoImprimir = Separar2(1)
                        End If
                    Case "APLICAR"
                        If Separar2.Count = 2 Then
                            IconoAplicar = Separar2(1)
                        End If
                    Case "ABRIR"
                        If Separar2.Count = 2 Then
                            IconoAbrir = Separar2(1)
                        End If
                    Case "GUARDAR"
                        If Separar2.Count = 2 Then
                            IconoGuardar = Separar2(1)
                        End If
                    Case "HERRAMIENTAS"
                        If Separar2.Count = 2 Then
                            IconoHerramientas = Separar2(1)
                        End If
                    Case "BUSCAR"
                        If Separar2.Count = 2 Then
                            IconoBuscar = Separar2(1)
                        End If
                    Case "CANCELAR"
                        If Separar2.Count = 2 Then
                            IconoCancelar = Separar2(1)
                        End If
                    Case "CONEXIONEXTERNA"

                        If Separar2.Count = 2 Then
                            IconoConexionExterna = Separar2(1)
                        End If

                End Select
            Next
        Catch ex As Exception
            ' The error is shown and the remaining lines are not read.
            MsgBox(ex.Message)
        End Try

    End Sub

End Module
