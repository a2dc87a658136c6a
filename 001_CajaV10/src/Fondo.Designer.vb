<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fondo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fondo))
        Me.MostrarUser = New System.Windows.Forms.Timer(Me.components)
        Me.MostrarCaja = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CajaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FondoDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelacionTicketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefacturacionTicketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReimpresiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetiroDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradaDeMercanciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtrasOpcionesClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraspasoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatosDeFacturacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicketsFacturadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraspasoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraspasosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidoDeTiendaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CierreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldoDeClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KARDEXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicketsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteFormasDePagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculadoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicacionesInternasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntranetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PromocionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoporteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReprocesarTicketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutorialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarqueAl9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TIMER_EsperaTuto = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_EsperaActuArt = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_EsperaActuCli = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_HoraSistema = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MostrarUser
        '
        '
        'MostrarCaja
        '
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CajaToolStripMenuItem, Me.EntradaDeMercanciaToolStripMenuItem, Me.TraspasoToolStripMenuItem, Me.TraspasoToolStripMenuItem1, Me.DeToolStripMenuItem, Me.CierreToolStripMenuItem, Me.CToolStripMenuItem, Me.ReportesToolStripMenuItem, Me.AyudaToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CajaToolStripMenuItem
        '
        Me.CajaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CajaToolStripMenuItem2, Me.VentaToolStripMenuItem})
        Me.CajaToolStripMenuItem.Name = "CajaToolStripMenuItem"
        Me.CajaToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.CajaToolStripMenuItem.Text = "Punto de Venta"
        '
        'CajaToolStripMenuItem2
        '
        Me.CajaToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FondoDeCajaToolStripMenuItem, Me.CorteToolStripMenuItem, Me.TicketsToolStripMenuItem, Me.RetiroDeCajaToolStripMenuItem})
        Me.CajaToolStripMenuItem2.Name = "CajaToolStripMenuItem2"
        Me.CajaToolStripMenuItem2.Size = New System.Drawing.Size(104, 22)
        Me.CajaToolStripMenuItem2.Text = "Caja"
        '
        'FondoDeCajaToolStripMenuItem
        '
        Me.FondoDeCajaToolStripMenuItem.Enabled = False
        Me.FondoDeCajaToolStripMenuItem.Name = "FondoDeCajaToolStripMenuItem"
        Me.FondoDeCajaToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FondoDeCajaToolStripMenuItem.Text = "Fondo de Caja"
        '
        'CorteToolStripMenuItem
        '
        Me.CorteToolStripMenuItem.Enabled = False
        Me.CorteToolStripMenuItem.Name = "CorteToolStripMenuItem"
        Me.CorteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CorteToolStripMenuItem.Text = "Corte"
        '
        'TicketsToolStripMenuItem
        '
        Me.TicketsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelacionTicketToolStripMenuItem, Me.RefacturacionTicketToolStripMenuItem, Me.ReimpresiónToolStripMenuItem})
        Me.TicketsToolStripMenuItem.Name = "TicketsToolStripMenuItem"
        Me.TicketsToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.TicketsToolStripMenuItem.Text = "Tickets"
        '
        'CancelacionTicketToolStripMenuItem
        '
        Me.CancelacionTicketToolStripMenuItem.Enabled = False
        Me.CancelacionTicketToolStripMenuItem.Name = "CancelacionTicketToolStripMenuItem"
        Me.CancelacionTicketToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.CancelacionTicketToolStripMenuItem.Text = "Cancelación"
        '
        'RefacturacionTicketToolStripMenuItem
        '
        Me.RefacturacionTicketToolStripMenuItem.Enabled = False
        Me.RefacturacionTicketToolStripMenuItem.Name = "RefacturacionTicketToolStripMenuItem"
        Me.RefacturacionTicketToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.RefacturacionTicketToolStripMenuItem.Text = "Refacturación"
        '
        'ReimpresiónToolStripMenuItem
        '
        Me.ReimpresiónToolStripMenuItem.Enabled = False
        Me.ReimpresiónToolStripMenuItem.Name = "ReimpresiónToolStripMenuItem"
        Me.ReimpresiónToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ReimpresiónToolStripMenuItem.Text = "Reimpresión"
        '
        'RetiroDeCajaToolStripMenuItem
        '
        Me.RetiroDeCajaToolStripMenuItem.Enabled = False
        Me.RetiroDeCajaToolStripMenuItem.Name = "RetiroDeCajaToolStripMenuItem"
        Me.RetiroDeCajaToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.RetiroDeCajaToolStripMenuItem.Text = "Retiro de Caja"
        '
        'VentaToolStripMenuItem
        '
        Me.VentaToolStripMenuItem.Enabled = False
        Me.VentaToolStripMenuItem.Name = "VentaToolStripMenuItem"
        Me.VentaToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.VentaToolStripMenuItem.Text = "Venta"
        '
        'EntradaDeMercanciaToolStripMenuItem
        '
        Me.EntradaDeMercanciaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltaToolStripMenuItem, Me.OtrasOpcionesClientesToolStripMenuItem})
        Me.EntradaDeMercanciaToolStripMenuItem.Enabled = False
        Me.EntradaDeMercanciaToolStripMenuItem.Name = "EntradaDeMercanciaToolStripMenuItem"
        Me.EntradaDeMercanciaToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.EntradaDeMercanciaToolStripMenuItem.Text = "Clientes"
        '
        'AltaToolStripMenuItem
        '
        Me.AltaToolStripMenuItem.Name = "AltaToolStripMenuItem"
        Me.AltaToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.AltaToolStripMenuItem.Text = "Alta"
        '
        'OtrasOpcionesClientesToolStripMenuItem
        '
        Me.OtrasOpcionesClientesToolStripMenuItem.Name = "OtrasOpcionesClientesToolStripMenuItem"
        Me.OtrasOpcionesClientesToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.OtrasOpcionesClientesToolStripMenuItem.Text = "Otras Opciones"
        '
        'TraspasoToolStripMenuItem
        '
        Me.TraspasoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatosDeFacturacionToolStripMenuItem})
        Me.TraspasoToolStripMenuItem.Enabled = False
        Me.TraspasoToolStripMenuItem.Name = "TraspasoToolStripMenuItem"
        Me.TraspasoToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.TraspasoToolStripMenuItem.Text = "Documentos"
        '
        'DatosDeFacturacionToolStripMenuItem
        '
        Me.DatosDeFacturacionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TicketsFacturadosToolStripMenuItem})
        Me.DatosDeFacturacionToolStripMenuItem.Name = "DatosDeFacturacionToolStripMenuItem"
        Me.DatosDeFacturacionToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.DatosDeFacturacionToolStripMenuItem.Text = "Facturas"
        '
        'TicketsFacturadosToolStripMenuItem
        '
        Me.TicketsFacturadosToolStripMenuItem.Name = "TicketsFacturadosToolStripMenuItem"
        Me.TicketsFacturadosToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.TicketsFacturadosToolStripMenuItem.Text = "Tickets Facturados"
        '
        'TraspasoToolStripMenuItem1
        '
        Me.TraspasoToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeClientesToolStripMenuItem, Me.AProveedoresToolStripMenuItem})
        Me.TraspasoToolStripMenuItem1.Enabled = False
        Me.TraspasoToolStripMenuItem1.Name = "TraspasoToolStripMenuItem1"
        Me.TraspasoToolStripMenuItem1.Size = New System.Drawing.Size(90, 20)
        Me.TraspasoToolStripMenuItem1.Text = "Devoluciones"
        '
        'DeClientesToolStripMenuItem
        '
        Me.DeClientesToolStripMenuItem.Name = "DeClientesToolStripMenuItem"
        Me.DeClientesToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DeClientesToolStripMenuItem.Text = "De Clientes"
        '
        'AProveedoresToolStripMenuItem
        '
        Me.AProveedoresToolStripMenuItem.Name = "AProveedoresToolStripMenuItem"
        Me.AProveedoresToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AProveedoresToolStripMenuItem.Text = "A Proveedores"
        '
        'DeToolStripMenuItem
        '
        Me.DeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EntradasToolStripMenuItem, Me.TraspasosToolStripMenuItem1, Me.PedidoDeTiendaToolStripMenuItem})
        Me.DeToolStripMenuItem.Enabled = False
        Me.DeToolStripMenuItem.Name = "DeToolStripMenuItem"
        Me.DeToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.DeToolStripMenuItem.Text = "Inventario"
        '
        'EntradasToolStripMenuItem
        '
        Me.EntradasToolStripMenuItem.Name = "EntradasToolStripMenuItem"
        Me.EntradasToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EntradasToolStripMenuItem.Text = "Entradas"
        '
        'TraspasosToolStripMenuItem1
        '
        Me.TraspasosToolStripMenuItem1.Name = "TraspasosToolStripMenuItem1"
        Me.TraspasosToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.TraspasosToolStripMenuItem1.Text = "Traspasos"
        '
        'PedidoDeTiendaToolStripMenuItem
        '
        Me.PedidoDeTiendaToolStripMenuItem.Name = "PedidoDeTiendaToolStripMenuItem"
        Me.PedidoDeTiendaToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.PedidoDeTiendaToolStripMenuItem.Text = "Pedido de Tienda"
        '
        'CierreToolStripMenuItem
        '
        Me.CierreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiarioToolStripMenuItem})
        Me.CierreToolStripMenuItem.Enabled = False
        Me.CierreToolStripMenuItem.Name = "CierreToolStripMenuItem"
        Me.CierreToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.CierreToolStripMenuItem.Text = "Cierre"
        '
        'DiarioToolStripMenuItem
        '
        Me.DiarioToolStripMenuItem.Name = "DiarioToolStripMenuItem"
        Me.DiarioToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.DiarioToolStripMenuItem.Text = "Diario"
        '
        'CToolStripMenuItem
        '
        Me.CToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultasToolStripMenuItem, Me.InventarioToolStripMenuItem1, Me.TicketsToolStripMenuItem1})
        Me.CToolStripMenuItem.Name = "CToolStripMenuItem"
        Me.CToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.CToolStripMenuItem.Text = "Reportes"
        '
        'ConsultasToolStripMenuItem
        '
        Me.ConsultasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PedidosToolStripMenuItem, Me.SaldoDeClienteToolStripMenuItem})
        Me.ConsultasToolStripMenuItem.Enabled = False
        Me.ConsultasToolStripMenuItem.Name = "ConsultasToolStripMenuItem"
        Me.ConsultasToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ConsultasToolStripMenuItem.Text = "Consultas"
        '
        'PedidosToolStripMenuItem
        '
        Me.PedidosToolStripMenuItem.Name = "PedidosToolStripMenuItem"
        Me.PedidosToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.PedidosToolStripMenuItem.Text = "Pedidos"
        '
        'SaldoDeClienteToolStripMenuItem
        '
        Me.SaldoDeClienteToolStripMenuItem.Name = "SaldoDeClienteToolStripMenuItem"
        Me.SaldoDeClienteToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaldoDeClienteToolStripMenuItem.Text = "Saldo de Cliente"
        '
        'InventarioToolStripMenuItem1
        '
        Me.InventarioToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KARDEXToolStripMenuItem, Me.MovimientosToolStripMenuItem})
        Me.InventarioToolStripMenuItem1.Enabled = False
        Me.InventarioToolStripMenuItem1.Name = "InventarioToolStripMenuItem1"
        Me.InventarioToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.InventarioToolStripMenuItem1.Text = "Inventario"
        '
        'KARDEXToolStripMenuItem
        '
        Me.KARDEXToolStripMenuItem.Name = "KARDEXToolStripMenuItem"
        Me.KARDEXToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.KARDEXToolStripMenuItem.Text = "KARDEX"
        '
        'MovimientosToolStripMenuItem
        '
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.MovimientosToolStripMenuItem.Text = "Movimientos"
        '
        'TicketsToolStripMenuItem1
        '
        Me.TicketsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReporteFormasDePagoToolStripMenuItem})
        Me.TicketsToolStripMenuItem1.Name = "TicketsToolStripMenuItem1"
        Me.TicketsToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.TicketsToolStripMenuItem1.Text = "Tickets"
        '
        'ReporteFormasDePagoToolStripMenuItem
        '
        Me.ReporteFormasDePagoToolStripMenuItem.Enabled = False
        Me.ReporteFormasDePagoToolStripMenuItem.Name = "ReporteFormasDePagoToolStripMenuItem"
        Me.ReporteFormasDePagoToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ReporteFormasDePagoToolStripMenuItem.Text = "Formas de Pago"
        '
        'ReportesToolStripMenuItem
        '
        Me.ReportesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerramientasToolStripMenuItem, Me.AplicacionesInternasToolStripMenuItem, Me.ActualizacionesToolStripMenuItem, Me.SoporteToolStripMenuItem1, Me.SeguridadToolStripMenuItem})
        Me.ReportesToolStripMenuItem.Name = "ReportesToolStripMenuItem"
        Me.ReportesToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ReportesToolStripMenuItem.Text = "Sistemas"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculadoraToolStripMenuItem, Me.ConfiguraciónToolStripMenuItem})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.HerramientasToolStripMenuItem.Text = "Herramientas"
        '
        'CalculadoraToolStripMenuItem
        '
        Me.CalculadoraToolStripMenuItem.Enabled = False
        Me.CalculadoraToolStripMenuItem.Name = "CalculadoraToolStripMenuItem"
        Me.CalculadoraToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CalculadoraToolStripMenuItem.Text = "Calculadora"
        '
        'ConfiguraciónToolStripMenuItem
        '
        Me.ConfiguraciónToolStripMenuItem.Name = "ConfiguraciónToolStripMenuItem"
        Me.ConfiguraciónToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ConfiguraciónToolStripMenuItem.Text = "Configuración"
        '
        'AplicacionesInternasToolStripMenuItem
        '
        Me.AplicacionesInternasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntranetToolStripMenuItem})
        Me.AplicacionesInternasToolStripMenuItem.Enabled = False
        Me.AplicacionesInternasToolStripMenuItem.Name = "AplicacionesInternasToolStripMenuItem"
        Me.AplicacionesInternasToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AplicacionesInternasToolStripMenuItem.Text = "Aplicaciones"
        '
        'IntranetToolStripMenuItem
        '
        Me.IntranetToolStripMenuItem.Enabled = False
        Me.IntranetToolStripMenuItem.Name = "IntranetToolStripMenuItem"
        Me.IntranetToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.IntranetToolStripMenuItem.Text = "Intranet"
        '
        'ActualizacionesToolStripMenuItem
        '
        Me.ActualizacionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventarioToolStripMenuItem, Me.ClienteToolStripMenuItem, Me.PromocionesToolStripMenuItem, Me.ActualizarSistemaToolStripMenuItem})
        Me.ActualizacionesToolStripMenuItem.Name = "ActualizacionesToolStripMenuItem"
        Me.ActualizacionesToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ActualizacionesToolStripMenuItem.Text = "Actualizaciones"
        '
        'InventarioToolStripMenuItem
        '
        Me.InventarioToolStripMenuItem.Enabled = False
        Me.InventarioToolStripMenuItem.Name = "InventarioToolStripMenuItem"
        Me.InventarioToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.InventarioToolStripMenuItem.Text = "Inventarios"
        '
        'ClienteToolStripMenuItem
        '
        Me.ClienteToolStripMenuItem.Enabled = False
        Me.ClienteToolStripMenuItem.Name = "ClienteToolStripMenuItem"
        Me.ClienteToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ClienteToolStripMenuItem.Text = "Clientes"
        '
        'PromocionesToolStripMenuItem
        '
        Me.PromocionesToolStripMenuItem.Enabled = False
        Me.PromocionesToolStripMenuItem.Name = "PromocionesToolStripMenuItem"
        Me.PromocionesToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PromocionesToolStripMenuItem.Text = "Promociones"
        '
        'ActualizarSistemaToolStripMenuItem
        '
        Me.ActualizarSistemaToolStripMenuItem.Enabled = False
        Me.ActualizarSistemaToolStripMenuItem.Name = "ActualizarSistemaToolStripMenuItem"
        Me.ActualizarSistemaToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ActualizarSistemaToolStripMenuItem.Text = "Actualizar Sistema"
        '
        'SoporteToolStripMenuItem1
        '
        Me.SoporteToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReprocesarTicketToolStripMenuItem})
        Me.SoporteToolStripMenuItem1.Enabled = False
        Me.SoporteToolStripMenuItem1.Name = "SoporteToolStripMenuItem1"
        Me.SoporteToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.SoporteToolStripMenuItem1.Text = "Soporte"
        '
        'ReprocesarTicketToolStripMenuItem
        '
        Me.ReprocesarTicketToolStripMenuItem.Name = "ReprocesarTicketToolStripMenuItem"
        Me.ReprocesarTicketToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ReprocesarTicketToolStripMenuItem.Text = "Reprocesar Ticket"
        '
        'SeguridadToolStripMenuItem
        '
        Me.SeguridadToolStripMenuItem.Name = "SeguridadToolStripMenuItem"
        Me.SeguridadToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SeguridadToolStripMenuItem.Text = "Seguridad"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TutorialToolStripMenuItem, Me.SoporteToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'TutorialToolStripMenuItem
        '
        Me.TutorialToolStripMenuItem.Enabled = False
        Me.TutorialToolStripMenuItem.Name = "TutorialToolStripMenuItem"
        Me.TutorialToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.TutorialToolStripMenuItem.Text = "Tutorial"
        '
        'SoporteToolStripMenuItem
        '
        Me.SoporteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarqueAl9ToolStripMenuItem})
        Me.SoporteToolStripMenuItem.Enabled = False
        Me.SoporteToolStripMenuItem.Name = "SoporteToolStripMenuItem"
        Me.SoporteToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SoporteToolStripMenuItem.Text = "Soporte"
        '
        'MarqueAl9ToolStripMenuItem
        '
        Me.MarqueAl9ToolStripMenuItem.Name = "MarqueAl9ToolStripMenuItem"
        Me.MarqueAl9ToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.MarqueAl9ToolStripMenuItem.Text = "01 (449)"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'TIMER_EsperaTuto
        '
        Me.TIMER_EsperaTuto.Interval = 1000
        '
        'TIMER_EsperaActuArt
        '
        Me.TIMER_EsperaActuArt.Interval = 1000
        '
        'TIMER_EsperaActuCli
        '
        '
        'TIMER_HoraSistema
        '
        Me.TIMER_HoraSistema.Interval = 1000
        '
        'Fondo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(784, 476)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Fondo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MostrarUser As System.Windows.Forms.Timer
    Friend WithEvents MostrarCaja As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntradaDeMercanciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraspasoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraspasoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CierreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CajaToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntradasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraspasosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FondoDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TicketsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelacionTicketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefacturacionTicketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReimpresiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatosDeFacturacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TicketsFacturadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AProveedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculadoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TutorialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoporteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarqueAl9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedidoDeTiendaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TIMER_EsperaTuto As System.Windows.Forms.Timer
    Friend WithEvents OtrasOpcionesClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaldoDeClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TIMER_EsperaActuArt As System.Windows.Forms.Timer
    Friend WithEvents InventarioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KARDEXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TIMER_EsperaActuCli As System.Windows.Forms.Timer
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AplicacionesInternasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntranetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TIMER_HoraSistema As System.Windows.Forms.Timer
    Friend WithEvents SoporteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PromocionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TicketsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteFormasDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReprocesarTicketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetiroDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguraciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
