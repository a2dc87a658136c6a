''' <summary>
''' Acts as the MDI container for the till application. On load it sets the system date and version
''' and runs a fixed chain of modal wait-dialog steps. It then hands off to one-shot timers that
''' show the login and, later, the till window. Menu handlers either dock child forms inside this
''' window, show modal dialogs, or launch separate executables from the startup folder. Catalogue,
''' customer and tutorial flows share one pattern: a handler deletes or resets a file in the startup
''' folder, and a timer polls that file until it holds the expected content.
''' </summary>
Public Class Fondo
    ''' <summary>
    ''' Docks the till form as an MDI child and shows it. On any exception the message is shown and
    ''' the MostrarCaja timer is left off, so the till is not retried until a menu item re-enables
    ''' the timer.
    ''' </summary>
    Public Sub AbrirCaja()
        Try
            CajaV10.MdiParent = Me
            CajaV10.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
            MostrarCaja.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Shows the login form modally, stores the user it returns as the active user, then logs in
    ''' with that user's name and password. Any exception shows its message and re-enables
    ''' MostrarUser, so the login is offered again on the next tick; the cycle ends only when no
    ''' exception is raised.
    ''' </summary>
    Public Sub LogUser()
        Try
            Dim F = New EvvaRia.FORM_Login(AppId:="CajaV10", RutaData:=SeguridadControl.RutaData, RutaDataTemplate:=SeguridadControl.RutaDataTemplate)
            F.ShowDialog()
            SeguridadControl.UsuarioActivo = F.UsuarioPublico 'Contiene los datos del usuario activo
            SeguridadControl.Login(Usuario:=SeguridadControl.UsuarioActivo.UserName, Password:=SeguridadControl.UsuarioActivo.Password)
        Catch ex As Exception
            MsgBox(ex.Message)
            MostrarUser.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The order of steps matters. The date and version are set before the VERSION check, so a run
    ''' with exactly that command-line argument computes the version and then ends. Configuration is
    ''' loaded before the clock timer starts. Each wait step is modal, so the steps run strictly one
    ''' after another, with the date dialog placed between the initialisation step and the promotion
    ''' step.
    ''' </summary>
    Private Sub Fondo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CajaControlV10.FechaSistema = Date.Today
        Dim oVersion = New EvvaRia.VersionEBS
        CajaControlV10.VersionSistema = oVersion.VersionApp(version:=2.6, AppId:=Application.ProductName)

        If Command() = "VERSION" Then End

        ' ExeTimer selects the task the wait dialog runs, so it must be set before every
        ' ShowDialog because the same default form instance serves each step.
        EsperaVenta.ExeTimer = "Actualiza Sistema"
        EsperaVenta.ShowDialog()

        CajaControlV10.CargaConfiguracion()
        TIMER_HoraSistema.Enabled = True

        EsperaVenta.ExeTimer = "INICIANIZA PROGRAMA"
        EsperaVenta.ShowDialog()

        FechaSistemaPDV.ShowDialog()
        EsperaVenta.ExeTimer = "CARGA PROMOCION MENSUAL"
        EsperaVenta.ShowDialog()

        EsperaVenta.ExeTimer = "CARGAR USUARIOS"
        EsperaVenta.ShowDialog()
        ' Login is deferred to a timer rather than called here, so it runs from the message loop
        ' after Load has returned.
        MostrarUser.Enabled = True
    End Sub


    ''' <summary>
    ''' Disabling the timer first makes it fire once per enable; only a failed login in LogUser
    ''' turns it back on.
    ''' </summary>
    Private Sub MostrarUser_Tick(sender As Object, e As EventArgs) Handles MostrarUser.Tick
        MostrarUser.Enabled = False
        LogUser()
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes it fire once per enable, so AbrirCaja runs a single time for
    ''' each request.
    ''' </summary>
    Private Sub MostrarCaja_Tick(sender As Object, e As EventArgs) Handles MostrarCaja.Tick
        MostrarCaja.Enabled = False
        AbrirCaja()
    End Sub

    Private Sub CajaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CajaToolStripMenuItem.Click

    End Sub

    Private Sub TraspasoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TraspasoToolStripMenuItem.Click
    End Sub

    Private Sub CajaToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        MostrarCaja.Enabled = True
    End Sub

    Private Sub ReportesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportesToolStripMenuItem.Click
    End Sub

    Private Sub CorteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CierreToolStripMenuItem.Click
    End Sub

    Private Sub DeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Wired to the ticket cancellation item despite the handler's name; it docks Cancelaciones as
    ''' an MDI child.
    ''' </summary>
    Private Sub RefacturaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelacionTicketToolStripMenuItem.Click
        Cancelaciones.MdiParent = Me
        Cancelaciones.Show()
    End Sub

    ''' <summary>
    ''' Opens the till through the MostrarCaja timer instead of calling AbrirCaja directly, so the
    ''' till opens on the next tick after the menu has closed.
    ''' </summary>
    Private Sub VentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VentaToolStripMenuItem.Click
        MostrarCaja.Enabled = True
    End Sub

    ''' <summary>
    ''' Chr(34) wraps both the executable path and its XML argument in quotes, so a startup folder
    ''' containing spaces still passes as two single arguments. Because Wait is False, Shell returns
    ''' once the process has started, so the hide and show enclose only the launch.
    ''' </summary>
    Private Sub EntradasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EntradasToolStripMenuItem.Click
        Try
            Me.Visible = False
            Shell(Chr(34) + Application.StartupPath + "\EntradasSalidasZ10.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\EntradaZ10.xml" + Chr(34), AppWinStyle.NormalFocus, False, -1)
            Me.Visible = True
        Catch ex As Exception
            Me.Visible = True
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same launcher as the entries option, differing only in the XML file passed as its
    ''' argument.
    ''' </summary>
    Private Sub TraspasosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TraspasosToolStripMenuItem1.Click
        Try
            Me.Visible = False
            Shell(Chr(34) + Application.StartupPath + "\EntradasSalidasZ10.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\TraspasoZ10.xml" + Chr(34), AppWinStyle.NormalFocus, False, -1)
            Me.Visible = True
        Catch ex As Exception
            Me.Visible = True
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RefacturarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Shell(Application.StartupPath + "\AdminFacturaV10.exe", AppWinStyle.NormalFocus, False, -1)
    End Sub

    Private Sub AltaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AltaToolStripMenuItem.Click
        Shell(Application.StartupPath + "\AltaTitularELLEZA.exe", AppWinStyle.NormalFocus, False, -1)
    End Sub

    Private Sub NotasDeCréditoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Shell(Application.StartupPath + "\AdminFacturaV10.exe", AppWinStyle.NormalFocus, False, -1)
    End Sub

    Private Sub TicketsFacturadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TicketsFacturadosToolStripMenuItem.Click
        Shell(Application.StartupPath + "\AdminFacturaV10.exe", AppWinStyle.NormalFocus, False, -1)
    End Sub

    Private Sub DeClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeClientesToolStripMenuItem.Click
        Shell(Application.StartupPath + "\DevolucionesV10.exe", AppWinStyle.NormalFocus, False, -1)
    End Sub

    Private Sub AProveedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AProveedoresToolStripMenuItem.Click
        MsgBox("No aplica para esta versión", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Shown modally, unlike the MDI children, so the main window is blocked until the daily close
    ''' dialog is dismissed.
    ''' </summary>
    Private Sub DiarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiarioToolStripMenuItem.Click
        CierreDiario.ShowDialog()
    End Sub

    Private Sub CToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Reads the target address from a per-topic file; for this topic the path is startup folder +
    ''' \LinksTuto\Tuto_Calculadora.tut. If the file is missing it is first created with a fixed
    ''' text, so navigation then uses that text as the address.
    ''' </summary>
    Private Sub CalculadoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalculadoraToolStripMenuItem.Click
        Dim ListaApex As String = "Calculadora"
        If Not IO.File.Exists(Application.StartupPath + "\LinksTuto\Tuto_" + ListaApex + ".tut") Then
            CreaArchivo(Application.StartupPath + "\LinksTuto\Tuto_" + ListaApex + ".tut", "Me link", False)
        End If

        ApexWeb.WEB_Apex.Navigate(AbrirFileTxt(Application.StartupPath + "\LinksTuto\Tuto_" + ListaApex + ".tut"))
        ApexWeb.MdiParent = Me
        ApexWeb.Show()
    End Sub


    Private Sub CorteToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles CorteToolStripMenuItem.Click
        CorteCaja.MdiParent = Me
        CorteCaja.Show()
    End Sub

    Private Sub FondoDeCajaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FondoDeCajaToolStripMenuItem.Click
        FondoCaja.MdiParent = Me
        FondoCaja.Show()
    End Sub

    ''' <summary>
    ''' Wired to the ticket re-invoicing item despite the handler's name; it launches the same
    ''' invoicing executable as the other invoice options.
    ''' </summary>
    Private Sub REfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefacturacionTicketToolStripMenuItem.Click
        Shell(Application.StartupPath + "\AdminFacturaV10.exe", AppWinStyle.NormalFocus, False, -1)
    End Sub



    Private Sub ReimpresiónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReimpresiónToolStripMenuItem.Click
        Reimpresiones.MdiParent = Me
        Reimpresiones.Show()
    End Sub

    Private Sub OracleToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PedidoDeTiendaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PedidoDeTiendaToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Writes 0 to the status file before launching, so a 1 left over from an earlier run cannot
    ''' end the wait at once. If the launch throws, the window is restored and no polling starts.
    ''' </summary>
    Private Sub TutorialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TutorialToolStripMenuItem.Click
        Me.Visible = False
        CreaArchivo(Application.StartupPath + "\TutorialEstatus.est", 0, False)
        Try
            Shell(Application.StartupPath + "\TutorialCaja.exe", AppWinStyle.MinimizedFocus)
        Catch ex As Exception
            Me.Visible = True
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Me.Visible = False
        ' TIMER_EsperaTuto then polls the status file to decide when this window comes back.
        TIMER_EsperaTuto.Enabled = True
    End Sub


    ''' <summary>
    ''' Val converts the file's leading numeric text, so only a value of 1 restores the window.
    ''' Anything else, including text that Val reads as 0, re-arms the timer for another check.
    ''' </summary>
    Private Sub TIMER_EsperaTuto_Tick(sender As Object, e As EventArgs) Handles TIMER_EsperaTuto.Tick
        TIMER_EsperaTuto.Enabled = False
        If Val(AbrirFileTxt(Application.StartupPath + "\TutorialEstatus.est")) = 1 Then
            Me.Visible = True
            Me.Show()
        Else
            TIMER_EsperaTuto.Enabled = True
        End If
    End Sub

    Private Sub OtrasOpcionesClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OtrasOpcionesClientesToolStripMenuItem.Click

    End Sub

    Private Sub PedidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PedidosToolStripMenuItem.Click

    End Sub

    Private Sub SaldoDeClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaldoDeClienteToolStripMenuItem.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub InventarioToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Polls for ProductosDetalle.xml in the startup folder. A missing file, or one that fails to
    ''' parse, re-arms the timer so the check repeats. Once the file parses, its first table is
    ''' stored in the shared inventory tables. Only when that table has rows is the file copied into
    ''' Data as both ProductosDetalle.xml and CatArt.xml; an empty table stops the polling without
    ''' copying anything.
    ''' </summary>
    Private Sub TIMER_EsperaActuArt_Tick(sender As Object, e As EventArgs) Handles TIMER_EsperaActuArt.Tick
        TIMER_EsperaActuArt.Enabled = False

        Dim DsDatosArtDetalle As New DataSet
        Dim DsDatosArtMovimientos As New DataSet
        If IO.File.Exists(Application.StartupPath + "\ProductosDetalle.xml") Then
            Try
                DsDatosArtDetalle.ReadXml(Application.StartupPath + "\ProductosDetalle.xml")
                DtDatosInventarioDetalle = DsDatosArtDetalle.Tables(0)

                DsDatosArtMovimientos.ReadXml(Application.StartupPath + "\ProductosDetalle.xml")
                DtDatosArticulosExistencias = DsDatosArtMovimientos.Tables(0)

                If DtDatosArticulosExistencias.Rows.Count <> 0 Then
                    FileCopy(Application.StartupPath + "\ProductosDetalle.xml", Application.StartupPath + "\Data\ProductosDetalle.xml")
                    FileCopy(Application.StartupPath + "\ProductosDetalle.xml", Application.StartupPath + "\Data\CatArt.xml")
                End If

            Catch ex As Exception
                TIMER_EsperaActuArt.Enabled = True
            End Try
        Else
            TIMER_EsperaActuArt.Enabled = True
        End If
    End Sub

    Private Sub KARDEXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KARDEXToolStripMenuItem.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MovimientosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosToolStripMenuItem.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Follows the same polling pattern for Clientes.xml: a missing or unreadable file re-arms the
    ''' timer, the first table is stored in DtCliente, and the file is copied into Data only when
    ''' that table has rows.
    ''' </summary>
    Private Sub TIMER_EsperaActuCli_Tick(sender As Object, e As EventArgs) Handles TIMER_EsperaActuCli.Tick
        TIMER_EsperaActuCli.Enabled = False
        Dim DsDatosClientes As New DataSet
        If IO.File.Exists(Application.StartupPath + "\Clientes.xml") Then
            Try
                DsDatosClientes.ReadXml(Application.StartupPath + "\Clientes.xml")
                DtCliente = DsDatosClientes.Tables(0)

                If DtCliente.Rows.Count <> 0 Then
                    FileCopy(Application.StartupPath + "\Clientes.xml", Application.StartupPath + "\Data\Clientes.xml")
                    FileCopy(Application.StartupPath + "\Clientes.xml", Application.StartupPath + "\Data\Clientes.xml")
                End If

            Catch ex As Exception
                TIMER_EsperaActuCli.Enabled = True
            End Try
        Else
            TIMER_EsperaActuCli.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' End stops the process immediately, without raising the form closing events.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        End
    End Sub


    Private Sub OracleEBSToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ApexWeb.WEB_Apex.Navigate("http://ebs12desa.example:8000/")
        ApexWeb.MdiParent = Me
        ApexWeb.Show()
    End Sub

    ''' <summary>
    ''' Every web link reuses the single browser form, so opening one replaces whatever page it was
    ''' already showing.
    ''' </summary>
    Private Sub IntranetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IntranetToolStripMenuItem.Click
        ApexWeb.WEB_Apex.Navigate("http://intranet/")
        ApexWeb.MdiParent = Me
        ApexWeb.Show()
    End Sub

    Private Sub SoporteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoporteToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Deleting the old file first makes the timer wait for a newly delivered catalogue instead of
    ''' reprocessing the previous one. A failed delete shows the error and does not start the timer.
    ''' </summary>
    Private Sub InventarioToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles InventarioToolStripMenuItem.Click
        Try
            If IO.File.Exists(Application.StartupPath + "\ProductosDetalle.xml") Then
                Kill(Application.StartupPath + "\ProductosDetalle.xml")
            End If

            TIMER_EsperaActuArt.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Deleting the old file first makes the timer wait for a newly delivered customer file instead
    ''' of reprocessing the previous one. A failed delete shows the error and does not start the
    ''' timer.
    ''' </summary>
    Private Sub ClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteToolStripMenuItem.Click
        Try
            If IO.File.Exists(Application.StartupPath + "\Clientes.xml") Then
                Kill(Application.StartupPath + "\Clientes.xml")
            End If

            TIMER_EsperaActuCli.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' On each tick, combines FechaSistema with the current TimeString, converts any dashes in the
    ''' time to colons, and parses the result back into a date with CDate.
    ''' </summary>
    Private Sub TIMER_HoraSistema_Tick(sender As Object, e As EventArgs) Handles TIMER_HoraSistema.Tick
        CajaControlV10.FechaSistema = CDate(CajaControlV10.FechaSistema + " " + Replace(TimeString, "-", ":"))
    End Sub

    Private Sub ActualizacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActualizacionesToolStripMenuItem.Click

    End Sub

    Private Sub SoporteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SoporteToolStripMenuItem1.Click
        MenuSoporte.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reruns the monthly promotion step from startup on demand, through the same wait dialog.
    ''' </summary>
    Private Sub PromocionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PromocionesToolStripMenuItem.Click
        EsperaVenta.ExeTimer = "CARGA PROMOCION MENSUAL"
        EsperaVenta.ShowDialog()
    End Sub

    Private Sub SeguridadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeguridadToolStripMenuItem.Click
        ' Runs the user administration tool with Wait set to True, so this handler blocks until
        ' that tool exits. If the executable is missing, a warning is shown instead.
        If IO.File.Exists(Application.StartupPath + "\USUARIOS.exe") Then
            Shell(Application.StartupPath + "\USUARIOS.exe", AppWinStyle.NormalFocus, True, -1)
        Else
            MsgBox("No se ha configurado o instalado correctamente el Sistema de Administrador de USUARIOS", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub FormasDePagoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteFormasDePagoToolStripMenuItem.Click
        ReporteFormasPago.ShowDialog()

    End Sub

    Private Sub ReprocesarTicketToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReprocesarTicketToolStripMenuItem.Click
        ReprocesarTickets.ShowDialog()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub RetiroDeCajaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetiroDeCajaToolStripMenuItem.Click
        RetiroFondo.ShowDialog()
    End Sub

    Private Sub CajaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles CajaToolStripMenuItem2.Click

    End Sub

    ''' <summary>
    ''' ActualizaConfiguracion saves only after the modal dialog has closed, so it picks up whatever
    ''' was applied there: the company, branch and till in the CONFIGURACION row, the rest in the files.
    ''' </summary>
    Private Sub ConfiguraciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraciónToolStripMenuItem.Click
        CajaControlV10.ActualizaConfiguracion()
    End Sub

    ''' <summary>
    ''' Reruns the update step from startup on demand, through the same wait dialog.
    ''' </summary>
    Private Sub ActualizarSistemaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActualizarSistemaToolStripMenuItem.Click
        EsperaVenta.ExeTimer = "Actualiza Sistema"
        EsperaVenta.ShowDialog()
    End Sub
End Class
