''' <summary>
''' Settings form that loads the shared CajaControlV10 and ContableControlV10 values into its
''' controls when it opens, and writes them back only when Aplicar is clicked. Cancelar closes the
''' form without writing anything, so edits are discarded. The browse buttons fill the printer name
''' and two folder paths from standard dialogs. The action for a product that is not found is stored
''' as a string code, chosen with two option buttons.
''' </summary>
Public Class Configuracion

    ''' <summary>
    ''' Only the chosen printer's name goes into the box. Cancelling the dialog leaves the existing
    ''' text unchanged.
    ''' </summary>
    Private Sub BOTON_BusPrinter_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_BusPrinter.Click
        Dim PD As New PrintDialog
        If PD.ShowDialog() = DialogResult.OK Then
            TEXTBOX_RutaPrinter.Text = PD.PrinterSettings.PrinterName
        End If
    End Sub

    ''' <summary>
    ''' The chosen folder only reaches RutaPreventa if Aplicar is clicked later.
    ''' </summary>
    Private Sub BOTON_RutaPreventa_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_RutaPreventa.Click
        Dim FD As New FolderBrowserDialog
        If FD.ShowDialog() = DialogResult.OK Then
            TEXTBOX_RutaPreventa.Text = FD.SelectedPath
        End If
    End Sub

    Private Sub BOTON_RutaTiccketsRed_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_RutaTiccketsRed.Click
        Dim FD As New FolderBrowserDialog
        If FD.ShowDialog() = DialogResult.OK Then
            TEXTBOX_RutaTickesRed.Text = FD.SelectedPath
        End If
    End Sub

    Private Sub BOTON_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_Cancelar.Click
        Me.Close()
    End Sub

    Private Sub BOTON_Aplicar_Click(sender As System.Object, e As System.EventArgs) Handles BOTON_Aplicar.Click
        CajaControlV10.RutaPrinter = TEXTBOX_RutaPrinter.Text
        CajaControlV10.Printer = CHECK_RutaPrinter.Checked
        CajaControlV10.GrupoEmpresa = TEXTBOX_GrupoEmpresa.Text
        CajaControlV10.Empresa = TEXTBOX_Empresa.Text
        CajaControlV10.UnidadNegocio = TEXTBOX_UnidadNegocio.Text
        CajaControlV10.Canal = TEXTBOX_Canal.Text
        CajaControlV10.Sucursal = TEXTBOX_Sucursal.Text
        CajaControlV10.Caja = TEXTBOX_Caja.Text

        CajaControlV10.AplicarImpuesto = CHECBOX_AplicaImpuesto.Checked
        CajaControlV10.EncabezadoTicket = TEXTBOX_EncabezadoTicket.Text
        CajaControlV10.PieDeTicket = TEXTBOX_PieTicket.Text
        CajaControlV10.RutaPreventa = TEXTBOX_RutaPreventa.Text
        CajaControlV10.TicketsRed = TEXTBOX_RutaTickesRed.Text
        ' If the copies text is not a whole number, for example "2a" or empty, TryParse fails and
        ' CopiasTicket keeps its previous value instead of becoming zero.
        Dim Copias As Integer
        If Integer.TryParse(TEXTBOX_CopiasTicket.Text, Copias) Then
            CajaControlV10.CopiasTicket = Copias
        End If


        CajaControlV10.AbrirCajon = CHECKBOX_AbrirCajon.Checked


        ' The box text is assigned directly, without the TryParse check used for the copy count.
        ContableControlV10.ImpuestoPorciento = TEXTBOX_PorcientoImpuesto.Text

        ' ERRORPLAY is checked first, so it wins if both options are set. If neither option is
        ' checked, the code is stored as an empty string.
        If OPTION_ErrorPlay.Checked = True Then
            CajaControlV10.AccionProductoNoEncontrado = "ERRORPLAY"
        Else
            If OPTION_AbrirBusqueda.Checked = True Then
                CajaControlV10.AccionProductoNoEncontrado = "ABRIRBUSQUEDA"
            Else
                CajaControlV10.AccionProductoNoEncontrado = ""
            End If

        End If
        Me.Close()

    End Sub

    Private Sub Configuracion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        TEXTBOX_RutaPrinter.Text = CajaControlV10.RutaPrinter
        TEXTBOX_GrupoEmpresa.Text = CajaControlV10.GrupoEmpresa
        TEXTBOX_Empresa.Text = CajaControlV10.Empresa
        TEXTBOX_UnidadNegocio.Text = CajaControlV10.UnidadNegocio
        TEXTBOX_Canal.Text = CajaControlV10.Canal
        TEXTBOX_Sucursal.Text = CajaControlV10.Sucursal
        TEXTBOX_Caja.Text = CajaControlV10.Caja
        TEXTBOX_PorcientoImpuesto.Text = ContableControlV10.ImpuestoPorciento
        CHECBOX_AplicaImpuesto.Checked = CajaControlV10.AplicarImpuesto
        CHECK_RutaPrinter.Checked = CajaControlV10.Printer

        TEXTBOX_EncabezadoTicket.Text = CajaControlV10.EncabezadoTicket
        TEXTBOX_PieTicket.Text = CajaControlV10.PieDeTicket
        TEXTBOX_RutaPreventa.Text = CajaControlV10.RutaPreventa
        TEXTBOX_RutaTickesRed.Text = CajaControlV10.TicketsRed
        ' CStr turns the copy count into text for the box, and Aplicar parses it back.
        TEXTBOX_CopiasTicket.Text = CStr(CajaControlV10.CopiasTicket)

        CHECKBOX_AbrirCajon.Checked = CajaControlV10.AbrirCajon

        ' If the stored code matches neither value, no option is checked on load, so Aplicar would
        ' then save an empty string.
        If CajaControlV10.AccionProductoNoEncontrado = "ERRORPLAY" Then
            OPTION_ErrorPlay.Checked = True
        ElseIf CajaControlV10.AccionProductoNoEncontrado = "ABRIRBUSQUEDA" Then
            OPTION_AbrirBusqueda.Checked = True
        End If
    End Sub
End Class
