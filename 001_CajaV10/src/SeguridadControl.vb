Imports System.Security.Cryptography
Imports EvvaRia
Imports System.Data.SqlClient
Imports System.Data.OleDb

Module SeguridadControl
    Public Accesos As EvvaRia.EvvaRia.AccesoEBS
    Public UserSuper As Boolean = False

    'LOGIN TEMPORAL
    Public EstatusLoginTemp As Boolean = False
    Public UserActivoTemp As Boolean = False
    Public UserClaveTemp As String = "" 'USUARIO CONECTADO (Login)
    Public UserNameTemp As String = "" 'Nombre del usuario conectado

    'LOGIN 0
    Public EstatusLogin As Boolean = False
    Public UserActivo As Boolean = False
    Public UserClave As String = "" 'USUARIO CONECTADO (Login)
    Public UserName As String = "" 'Nombre del usuario conectado

    'LOGIN 1
    Public EstatusLogin1 As Boolean = False
    Public UserActivo1 As Boolean = False
    Public UserClave1 As String = "" 'USUARIO CONECTADO (Login)
    Public UserName1 As String = "" 'Nombre del usuario conectado

    'LOGIN 2
    Public EstatusLogin2 As Boolean = False
    Public UserActivo2 As Boolean = False
    Public UserClave2 As String = "" 'USUARIO CONECTADO (Login)
    Public UserName2 As String = "" 'Nombre del usuario conectado

    'LOGIN 3
    Public EstatusLogin3 As Boolean = False
    Public UserActivo3 As Boolean = False
    Public UserClave3 As String = "" 'USUARIO CONECTADO (Login)
    Public UserName3 As String = "" 'Nombre del usuario conectado

    ''''''PRIVILEGIOS AQUI TAB 1 PESTAÑA INICIO
    '1)COBRAR VENTA
    Public UserCobrarVenta As Boolean = False

    'MENU INICIO DE LA CAJA
    '2) DDECLARAR FONDO DE CAJA
    Public UserFondoCaja As Boolean = False
    '3) CORTE DE CAJA
    Public UserCorteCaja As Boolean = False
    '4) CANCELAR UN TICKET
    Public UserCancelaTicket As Boolean = False

    'MENU OPCIONES CONTROEL OPERATIVO
    '5)REFACTURAR 
    Public UserRefacturar As Boolean = False
    '6) REIMPRESION DE TICKET
    Public UserReimpresion As Boolean = False

    'MENUS
    '7)VENTA
    Public UserVenta As Boolean = False
    Public UserClientes As Boolean = False
    Public UserDocumentos As Boolean = False
    Public UserDevoluciones As Boolean = False

    'TAB 2 PESTAÑA TAREAS
    '11) MENU ENTRADAS
    Public UserEntradas As Boolean = False
    '12) MENU TRASPASOS
    Public UserTraspasos As Boolean = False
    '13) MENU PEDIDOS A TIENDA
    Public UserPedidoTienda As Boolean = False

    'TAB 3 PESTAÑA CIERRE
    '14) MENU CIERRE
    Public UserCierre As Boolean = False

    'TAB 4 PESTAÑA REPORTES
    Public UserReportes As Boolean = False

    'BOTONES DE ARRIBA
    '16) SEGURIDAD
    Public Seguridad As Boolean = False

    'VARIABLES DE SEGURIDAD
    Public Usuarios As Boolean = False 'Acceso a la administracion de usuarios
    Public CambiarPermisos As Boolean = False 'Modificar permisos de cada usuario
    Public DtUsuariosPermisos As New DataTable 'Datatable con los permisos de los usuarios

    Public RutaData As String = Application.StartupPath & "\Data"
    Public RutaDataTemplate As String = Application.StartupPath & "\DataTemplate"

    'OBJETOS DE ACCESO
    Public UsuarioActivo As New EvvaRia.EvvaRia.AccesoEBS.Usuario
    Public RolActivo As New EvvaRia.EvvaRia.AccesoEBS.RolEBS
    Public PermisosActivos As New EvvaRia.EvvaRia.AccesoEBS.PermisosEBS

    Function Login(ByVal Usuario As String, _
                     ByVal Password As String)
        ' The name and password must match a stored user before any menu is enabled.
        Dim Valido As Boolean = New EvvaRia.EvvaRia.AccesoEBS("CajaV10", "Admin", RutaData, RutaDataTemplate).ValidaUsuario(Usuario, Password)
        If Usuario = "Admin" And Valido Then
            SeguridadControl.MVenta = True
            SeguridadControl.MFondoCaja = True
            SeguridadControl.MCorte = True
            SeguridadControl.MRetiroCaja = True
            SeguridadControl.MCancelacionTicket = True
            SeguridadControl.MReimpresionTicket = True
            SeguridadControl.MCierre = True
            SeguridadControl.MReporteFormasPago = True
            SeguridadControl.MSeguridad = True
            SeguridadControl.MActuSistema = True
        End If
        Return Valido
    End Function


    'FUNCION MENU

    Public Property MVenta() As Boolean
        Get
            Return Fondo.VentaToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.VentaToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MFondoCaja() As Boolean
        Get
            Return Fondo.FondoDeCajaToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.FondoDeCajaToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MCorte() As Boolean
        Get
            Return Fondo.CorteToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.CorteToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MRetiroCaja() As Boolean
        Get
            Return Fondo.RetiroDeCajaToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.RetiroDeCajaToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MCancelacionTicket() As Boolean
        Get
            Return Fondo.CancelacionTicketToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.CancelacionTicketToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MReimpresionTicket() As Boolean
        Get
            Return Fondo.ReimpresiónToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.ReimpresiónToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MCierre() As Boolean
        Get
            Return Fondo.CierreToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.CierreToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MReporteFormasPago() As Boolean
        Get
            Return Fondo.ReporteFormasDePagoToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.ReporteFormasDePagoToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MSeguridad() As Boolean
        Get
            Return Fondo.SeguridadToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.SeguridadToolStripMenuItem.Enabled = value
        End Set
    End Property
    Public Property MConfiguracion() As Boolean
        Get
            Return Fondo.ConfiguraciónToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.ConfiguraciónToolStripMenuItem.Enabled = value
        End Set
    End Property

    Public Property MActuSistema() As Boolean
        Get
            Return Fondo.ActualizarSistemaToolStripMenuItem.Enabled
        End Get
        Set(ByVal value As Boolean)
            Fondo.ActualizarSistemaToolStripMenuItem.Enabled = value
        End Set
    End Property

End Module
