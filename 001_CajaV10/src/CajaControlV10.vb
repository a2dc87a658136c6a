' Keeps the point-of-sale station's settings and sale state in module-wide fields, and turns a
' pending order into stored order, ticket, sale-line and payment records. Settings start from text
' files next to the executable. CargaConfiguracion makes sure the CONFIGURACION table exists and
' holds a row, filling it through the Configuracion dialog when it is empty; CargaActuConfig then
' reloads the fields from that row and the files, and ActuConfig writes the fields back to the
' files. A sale starts with InicializaVenta, which rebuilds the temporary tables and resets the
' customer; RegistrarVenta then prices each row of DtPreordenTemp through Bus_DatosProductoId and
' writes it. The cut-off functions sum REGISTRO_PAGOS and TIPOS_DEVOLUCION rows by their ENABLE
' value, which CorteVentas sets to 2 and CancelaTicket sets to 0.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Math

''' <summary>
''' Every member lives in the module, so all forms read and write the same settings, totals, payment
''' table and discount list.
''' </summary>
Module CajaControlV10

#Region "Manejo de Caja"
    'Funciones de control Caja

    Public MsgBoxesCajaV10 As Boolean
    ''' <summary>
    ''' Stays 0 until VersionApp assigns it.
    ''' </summary>
    Public VersionSistema As Double = 0
    ''' <summary>
    ''' Unlike the other file-backed fields, this text goes through RecortaTXT. ActuConfig writes it
    ''' back to RutaPrinter.txt, but CargaActuConfig does not read it again.
    ''' </summary>
    Public RutaPrinter As String = RecortaTXT(AbrirFileTxt(Application.StartupPath + "\RutaPrinter.txt"), True, True)
    ''' <summary>
    ''' Has no file initializer; CargaActuConfig sets it from Printer.txt, and an empty file gives
    ''' False.
    ''' </summary>
    Public Printer As Boolean = False


    ''' <summary>
    ''' The version is written to CajaV10.vrs before it is stored, so if CreaArchivo throws,
    ''' VersionSistema keeps its old value.
    ''' </summary>
    Public Sub VersionApp(ByVal Version As Double)
        CreaArchivo(Application.StartupPath + "\CajaV10.vrs", Version)
        VersionSistema = Version
    End Sub

    ''' <summary>
    ''' These six start from text files, but CargaActuConfig overwrites all of them with the trimmed
    ''' CONFIGURACION row. ActuConfig never writes them back to the files, so after loading, the
    ''' database row is what counts.
    ''' </summary>
    Public GrupoEmpresa As String = AbrirFileTxt(Application.StartupPath + "\GrupoEmpresa.txt")
    Public Empresa As String = AbrirFileTxt(Application.StartupPath + "\Empresa.txt")
    Public UnidadNegocio As String = AbrirFileTxt(Application.StartupPath + "\UnidadNegocio.txt")
    Public Canal As String = AbrirFileTxt(Application.StartupPath + "\Canal.txt")
    Public Sucursal As String = AbrirFileTxt(Application.StartupPath + "\Sucursal.txt")
    ''' <summary>
    ''' Caja is a String even though CargaActuConfig fills it with an Int32 conversion, so it ends
    ''' up holding the number's digits as text.
    ''' </summary>
    Public Caja As String = AbrirFileTxt(Application.StartupPath + "\Caja.txt")

    Public EncabezadoTicket As String = AbrirFileTxt(Application.StartupPath + "\EncabezadoTicket.txt")
    Public PieDeTicket As String = AbrirFileTxt(Application.StartupPath + "\PieDeTicket.txt")
    Public RutaPreventa As String = AbrirFileTxt(Application.StartupPath + "\RutaPreventa.txt")
    Public TicketsRed As String = AbrirFileTxt(Application.StartupPath + "\MoveTickets.red")

    ''' <summary>
    ''' Val reads only the leading number: an empty or non-numeric file gives 0, and "2 copias"
    ''' gives 2.
    ''' </summary>
    Public CopiasTicket As Integer = Val(AbrirFileTxt(Application.StartupPath + "\CopiasTicket.txt"))
    ''' <summary>
    ''' The Boolean form of _AbrirCajon; it changes only in CargaActuConfig and only when the file
    ''' is not empty.
    ''' </summary>
    Public AbrirCajon As Boolean = False

    ''' <summary>
    ''' The underscore fields keep the raw file text. The matching typed fields are derived from
    ''' them in CargaActuConfig with Convert.ToBoolean, which accepts only True or False in any
    ''' letter case and throws on any other non-empty text.
    ''' </summary>
    Public _AbrirCajon As String = AbrirFileTxt(Application.StartupPath + "\AbrirCajon.txt")
    Public _AplicarImpuesto As String = AbrirFileTxt(Application.StartupPath + "\AplicarImpuesto.txt")
    Public _ImpuestoPorciento As String = AbrirFileTxt(Application.StartupPath + "\ImpuestoPorciento.txt")
    Public _AccionProductoNoEncontrado As String = AbrirFileTxt(Application.StartupPath + "\AccionProductoNoEncontrado.txt")
    'Variable temporal redondeos
    Public AplicarImpuesto As Boolean = False

    ''' <summary>
    ''' Untyped, so it is Object. Get and Set go straight to _AccionProductoNoEncontrado, so a new
    ''' value reaches AccionProductoNoEncontrado.txt only when ActuConfig runs.
    ''' </summary>
    Public Property AccionProductoNoEncontrado()
        Get
            Return _AccionProductoNoEncontrado
        End Get
        Set(value)
            _AccionProductoNoEncontrado = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the ticket, tax, drawer, printer and product-not-found settings to the same files
    ''' they were loaded from. The company-to-register values are left out because they are kept in
    ''' CONFIGURACION.
    ''' </summary>
    Public Sub ActuConfig()
        CreaArchivo(Application.StartupPath + "\EncabezadoTicket.txt", EncabezadoTicket)
        CreaArchivo(Application.StartupPath + "\PieDeTicket.txt", PieDeTicket)
        CreaArchivo(Application.StartupPath + "\RutaPreventa.txt", RutaPreventa)
        CreaArchivo(Application.StartupPath + "\MoveTickets.red", TicketsRed)

        CreaArchivo(Application.StartupPath + "\CopiasTicket.txt", CopiasTicket)
        CreaArchivo(Application.StartupPath + "\AbrirCajon.txt", AbrirCajon)
        CreaArchivo(Application.StartupPath + "\AplicarImpuesto.txt", AplicarImpuesto)
        CreaArchivo(Application.StartupPath + "\ImpuestoPorciento.txt", ImpuestoPorciento)
        CreaArchivo(Application.StartupPath + "\RutaPrinter.txt", RutaPrinter)
        CreaArchivo(Application.StartupPath + "\Printer.txt", Printer)
        CreaArchivo(Application.StartupPath + "\AccionProductoNoEncontrado.txt", AccionProductoNoEncontrado)
    End Sub

    ''' <summary>
    ''' Reads only row 0 of CONFIGURACION and has no Try, so an empty table makes Rows(0) throw to
    ''' the caller; CargaConfiguracion inserts a row before calling it.
    ''' </summary>
    Public Sub CargaActuConfig()
        Dim DtConfiguracion As DataTable = New DataTable
        Dim _Printer As String

        DtConfiguracion = AC_CFG.QueryExe(ConexionAccessCFG, "SELECT * FROM CONFIGURACION")
        ' The files hold what ActuConfig last wrote; the module fields read them only at first use.
        _AbrirCajon = AbrirFileTxt(Application.StartupPath + "\AbrirCajon.txt")
        _AplicarImpuesto = AbrirFileTxt(Application.StartupPath + "\AplicarImpuesto.txt")
        _ImpuestoPorciento = AbrirFileTxt(Application.StartupPath + "\ImpuestoPorciento.txt")

        ' An empty file leaves AbrirCajon as it was instead of resetting it, unlike Printer below,
        ' which is forced to False.
        If _AbrirCajon <> "" Then AbrirCajon = Convert.ToBoolean(_AbrirCajon)

        GrupoEmpresa = Trim(DtConfiguracion.Rows(0).Item("GRUPO_EMPRESA"))
        Empresa = Trim(DtConfiguracion.Rows(0).Item("EMPRESA"))
        UnidadNegocio = Trim(DtConfiguracion.Rows(0).Item("UNIDAD_NEGOCIO"))
        Canal = Trim(DtConfiguracion.Rows(0).Item("CANAL"))
        Sucursal = Trim(DtConfiguracion.Rows(0).Item("SUCURSAL"))
        ' Convert.ToInt32 throws on non-numeric text and drops leading zeros, e.g. a CAJA value of
        ' "007" is stored in Caja as "7".
        Caja = Convert.ToInt32(Trim(DtConfiguracion.Rows(0).Item("CAJA")))

        If _AplicarImpuesto <> "" Then AplicarImpuesto = Convert.ToBoolean(_AplicarImpuesto)

        ' RecortaTXT is called with both flags True, as it is for RutaPrinter.
        _Printer = RecortaTXT(AbrirFileTxt(Application.StartupPath + "\Printer.txt"), True, True)

        If _Printer <> "" Then
            Printer = Convert.ToBoolean(_Printer)
        Else
            Printer = False
        End If

        ' An empty file keeps the previous ImpuestoPorciento.
        If _ImpuestoPorciento <> "" Then ImpuestoPorciento = _ImpuestoPorciento
    End Sub

    ''' <summary>
    ''' Order matters here: ValidaTablas, then create CONFIGURACION if absent, then seed it once
    ''' through the dialog, write the files, and finally reload everything with CargaActuConfig. The
    ''' inserted values are whatever the module fields hold after the dialog closes.
    ''' </summary>
    Public Sub CargaConfiguracion()

        ValidaTablas()

        If AC_CFG.TablaExiste(ConexionAccessCFG, "CONFIGURACION") = False Then
            ' Dim _Campos(6) gives seven slots, indexes 0 to 6; ID is the autoincrement key passed
            ' as the last argument.
            Dim _Campos(6) As String

            _Campos(0) = "ID AUTOINCREMENT"
            _Campos(1) = "GRUPO_EMPRESA CHAR(100)"
            _Campos(2) = "EMPRESA CHAR(100)"
            _Campos(3) = "UNIDAD_NEGOCIO CHAR(100)"
            _Campos(4) = "CANAL CHAR(100)"
            _Campos(5) = "SUCURSAL CHAR(100)"
            _Campos(6) = "CAJA INT"
            AC_CFG.CrearTabla(ConexionAccessCFG, "CONFIGURACION", _Campos, "ID")
        End If

        ' Seeding happens only when the table has no rows, so later starts skip the dialog.
        If AC_CFG.CountRegistros(ConexionAccessCFG, "CONFIGURACION") = 0 Then
            Configuracion.ShowDialog()

            ' The three arrays are matched by index: name, SQL type and value of each column.
            Dim _Campos(5) As String
            Dim _TipoCampos(5) As String
            Dim _ValorCampo(5) As String

            _Campos(0) = "GRUPO_EMPRESA"
            _Campos(1) = "EMPRESA"
            _Campos(2) = "UNIDAD_NEGOCIO"
            _Campos(3) = "CANAL"
            _Campos(4) = "SUCURSAL"
            _Campos(5) = "CAJA"

            _TipoCampos(0) = "CHAR(100)"
            _TipoCampos(1) = "CHAR(100)"
            _TipoCampos(2) = "CHAR(100)"
            _TipoCampos(3) = "CHAR(100)"
            _TipoCampos(4) = "CHAR(100)"
            _TipoCampos(5) = "INT"

            _ValorCampo(0) = GrupoEmpresa
            _ValorCampo(1) = Empresa
            _ValorCampo(2) = UnidadNegocio
            _ValorCampo(3) = Canal
            _ValorCampo(4) = Sucursal
            _ValorCampo(5) = Caja

            AC_CFG.InsertInTabla(ConexionAccessCFG, "CONFIGURACION", _Campos, _TipoCampos, _ValorCampo)
            ' ActuConfig runs before CargaActuConfig, so the reload below reads files that already
            ' hold the current values.
            ActuConfig()

        End If
        CargaActuConfig()
    End Sub

    ''' <summary>
    ''' Updates only the row whose ID is 1, which is the first value an Access AUTOINCREMENT column
    ''' gives in a new table. When the table is empty, it falls back to the insert path in
    ''' CargaConfiguracion.
    ''' </summary>
    Public Sub ActualizaConfiguracion()

        If AC_CFG.CountRegistros(ConexionAccessCFG, "CONFIGURACION") > 0 Then
            Configuracion.ShowDialog()
            Dim _Campos(5) As String
            Dim _TipoCampos(5) As String
            Dim _ValorCampo(5) As String

            _Campos(0) = "GRUPO_EMPRESA"
            _Campos(1) = "EMPRESA"
            _Campos(2) = "UNIDAD_NEGOCIO"
            _Campos(3) = "CANAL"
            _Campos(4) = "SUCURSAL"
            _Campos(5) = "CAJA"

            _TipoCampos(0) = "CHAR(100)"
            _TipoCampos(1) = "CHAR(100)"
            _TipoCampos(2) = "CHAR(100)"
            _TipoCampos(3) = "CHAR(100)"
            _TipoCampos(4) = "CHAR(100)"
            _TipoCampos(5) = "INT"

            _ValorCampo(0) = GrupoEmpresa
            _ValorCampo(1) = Empresa
            _ValorCampo(2) = UnidadNegocio
            _ValorCampo(3) = Canal
            _ValorCampo(4) = Sucursal
            _ValorCampo(5) = Caja
            AC_CFG.UpdateInTabla(ConexionAccessCFG, "CONFIGURACION", _Campos, _TipoCampos, _ValorCampo, "ID=1")
            ActuConfig()
            ' Reloads after writing so the fields carry the trimmed values from the database row.
            CargaActuConfig()
        Else
            CargaConfiguracion()
        End If

    End Sub

    'Modificacion en el regreso al vpg
    Public ClienteId As String = ""
    ''' <summary>
    ''' Resets the sale to the walk-in customer: ClienteId and the discount go to 0 and both labels
    ''' are rewritten. Any error is shown in a message box and not passed to the caller.
    ''' </summary>
    Public Sub RegresarVPG()
        Try
            ClienteId = 0
            DescuentoClienteId = 0
            ' With a zero discount the label reads "Descuento al cliente del 0%".
            CajaV10.LABEL_DescuentoCliente.Text = "Descuento al cliente del " & DescuentoClienteId & "%"
            CajaV10.LABEL_Cliente.Text = "VENTA PUBLICO EN GENERAL"
            ' ClienteId is "0" here, so the filter is "CUSTOMER_ID=0". If DtCliente has such a
            ' row, ClienteId takes that row's trimmed numero_cliente instead of "0".
            DtClienteDetalle = SelectDataTable(DtCliente, "CUSTOMER_ID=" & ClienteId, "")
            If DtClienteDetalle.Rows.Count > 0 Then
                ClienteId = Trim(DtClienteDetalle.Rows(0).Item("numero_cliente"))
            Else
                ClienteId = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Get reads MsgBoxPromocion.true on every call and returns True only for the exact text TRUE;
    ''' a missing, empty or different file gives False. Set writes TRUE or FALSE and also copies the
    ''' value into _MsgBoxPromocion, which Get never reads. As a result, before the file exists, Get
    ''' returns False even though _MsgBoxPromocion starts as True.
    ''' </summary>
    Public Property MsgBoxPromocion() As Boolean
        Get
            'LEER
            Dim Leer As String = AbrirFileTxt(Application.StartupPath + "\MsgBoxPromocion.true")
            If Leer = "" Then
                Return False
            ElseIf Leer = "TRUE" Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            'CREAR
            _MsgBoxPromocion = value
            If _MsgBoxPromocion = True Then
                CreaArchivo(Application.StartupPath + "\MsgBoxPromocion.true", "TRUE")
            Else
                CreaArchivo(Application.StartupPath + "\MsgBoxPromocion.true", "FALSE")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Builds a newline-separated list of every ARTICULO_ID in DtDatosInventarioDetalle, saves it
    ''' under Data with the chosen name plus .txt, and opens the file with the shell's default
    ''' program. An empty inventory table makes Rows(0) throw, and the Catch shows that message.
    ''' </summary>
    Public Sub CreaListaArticulos()
        Dim ListaArticulos As String = ""
        Dim vNuevoNombre As String = ""
        Try
            vNuevoNombre = InputBox("Escriba el nombre del Archivo (Se copiará en Data):", "Nombre del Archivo", "ListaArticulos")

            ' InputBox returns an empty string on Cancel, so cancelling and clearing the name both
            ' exit here.
            If vNuevoNombre = "" Then
                Exit Sub
            End If

            ListaArticulos = DtDatosInventarioDetalle.Rows(0).Item("ARTICULO_ID")

            ' The loop starts at 1 because row 0 seeds the string, which keeps a newline from
            ' leading the list: rows A, B, C give "A", newline, "B", newline, "C".
            For x = 1 To DtDatosInventarioDetalle.Rows.Count - 1
                ListaArticulos = ListaArticulos & vbNewLine & DtDatosInventarioDetalle.Rows(x).Item("ARTICULO_ID")
            Next

            CreaArchivo(Application.StartupPath + "\Data\" & vNuevoNombre & ".txt", ListaArticulos)
            MsgBox("Lista creada con éxito.", MsgBoxStyle.Information)
            Process.Start(Application.StartupPath + "\Data\" & vNuevoNombre & ".txt")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "Descuentos Globales"

    ''' <summary>
    ''' Nothing until the first DescuentosGlobalesAdd; after that, indexes run from 0.
    ''' </summary>
    Public _DescuentosGlobales() As Double = Nothing

    ''' <summary>
    ''' Indexes the array directly, so an index out of range, or any use before the first add,
    ''' throws.
    ''' </summary>
    Public Property DescuentosGlobales(ByVal Index As Integer) As Double

        Get
            Return _DescuentosGlobales(Index)
        End Get
        Set(ByVal value As Double)
            _DescuentosGlobales(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' A read-only property that appends a discount as a side effect of being read, and returns
    ''' True or False as Object. Example: with two discounts, ReDim Preserve to bound 2 gives three
    ''' slots and the new value goes to index 2.
    ''' </summary>
    Public ReadOnly Property DescuentosGlobalesAdd(ByVal DescuentoGloblal As Double)

        Get
            Try

                If (_DescuentosGlobales Is Nothing) Then
                    ReDim _DescuentosGlobales(0)
                    _DescuentosGlobales(0) = DescuentoGloblal
                Else
                    ReDim Preserve _DescuentosGlobales(_DescuentosGlobales.Count)
                    _DescuentosGlobales(_DescuentosGlobales.Count - 1) = DescuentoGloblal
                End If
                Return True

            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Deleting zeroes the slot instead of removing it, so the length stays the same and later
    ''' discounts keep their indexes.
    ''' </summary>
    Public ReadOnly Property DescuentosGlobalesDelete(ByVal Index As Integer)
        Get
            Try
                DescuentosGlobales(Index) = 0
                Return True
            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try
        End Get
    End Property

#End Region

#Region "Fecha Sistema"

    Private _FechaSistema As Date
    ''' <summary>
    ''' The value is exposed as a String. Get returns the date part converted to text in the current
    ''' culture. Set parses with CDate, which throws on text it cannot read as a date, and then
    ''' refreshes the label and FechaActual.
    ''' </summary>
    Public Property FechaSistema() As String
        Get
            Return _FechaSistema.Date
        End Get
        Set(ByVal value As String)
            _FechaSistema = CDate(value)
            CambiarFechasSistema(_FechaSistema)
        End Set
    End Property

    Public FechaActual As Date

    ''' <summary>
    ''' Reads _FechaSistema, which the setter assigns just before calling. The label gets the value
    ''' as converted to text, while FechaActual keeps only the date part.
    ''' </summary>
    Public Sub CambiarFechasSistema(ByVal Fecha As Date)
        CajaV10.LABEL_FechayHora.Text = _FechaSistema
        FechaActual = _FechaSistema.Date
    End Sub

    ''' <summary>
    ''' Cuts fixed character positions out of the executable's last-write time as text, so the
    ''' result depends on the culture's date format. Under a dd/MM/yyyy HH:mm:ss layout the five
    ''' pieces are day, month, two-digit year, hour and minute, whatever the variable names say. The
    ''' return type is Object.
    ''' </summary>
    Public Function MyVersion()
        Dim m_file As New IO.FileInfo(Application.ExecutablePath)
        Dim Horas As String = Mid(m_file.LastWriteTime, 1, 2)
        Dim Minutos As String = Mid(m_file.LastWriteTime, 4, 2)
        Dim Dias As String = Mid(m_file.LastWriteTime, 9, 2)
        Dim Meses As String = Mid(m_file.LastWriteTime, 12, 2)
        Dim Anio As String = Mid(m_file.LastWriteTime, 15, 2)

        Return "V " & Horas & "." & Minutos & "." & Dias & "." & Meses & "." & Anio
    End Function
#End Region

#Region "Ventas"

    Public MonederoAcumuladoCliente As Double = 0
    Public CancelaNumTicket As String = ""
    'Tablas Temporles de Caja
    Public _MsgBoxPromocion As Boolean = True
    Public ReglaPromoMes As String = ""
    Public ReglaMonedero As String = ""
    Public ReglaDescuentosClientes As String = ""

    ''' <summary>
    ''' Each temporary table is dropped only if it exists and is then recreated, so every sale
    ''' starts with empty tables and a first run does not fail on a missing table. The shipping and
    ''' billing DataTables are reloaded from the fresh tables before the customer is reset.
    ''' </summary>
    Public Sub InicializaVenta()
        If AC_TMP.TablaExiste(ConexionAccessTMP, "PREORDEN_TEMP") = True Then
            BorrarTabla_PREORDEN_TEMP()
        End If

        If AC_TMP.TablaExiste(ConexionAccessTMP, "TEMP_CLIENTE") = True Then
            BorrarTabla_TEMP_CLIENTE()
        End If

        If AC_TMP.TablaExiste(ConexionAccessTMP, "TEMP_DIRECCION_ENVIO") = True Then
            BorrarTabla_TEMP_DIRECCION_ENVIO()
        End If

        If AC_TMP.TablaExiste(ConexionAccessTMP, "TEMP_FACTURACION") = True Then
            BorrarTabla_TEMP_FACTURACION()
        End If

        CrearTabla_PREORDEN_TEMP()
        CrearTabla_TEMP_CLIENTE()
        CrearTabla_TEMP_DIRECCION_ENVIO()
        CrearTabla_TEMP_FACTURACION()

        DtDireccionEnvio = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM TEMP_DIRECCION_ENVIO")
        DtFacturacion = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM TEMP_FACTURACION")

        RegresarVPG()

    End Sub

    ''' <summary>
    ''' A percentage; RegresarVPG sets it to 0 and shows it in LABEL_DescuentoCliente.
    ''' </summary>
    Public DescuentoClienteId As Double
    'Variables de Control
    Public NumOrden As Integer
    Public TotalPagar As String
    Public TotalAbonado As String
    Public TotalVenta As String
    Public TotalPagado As String
    Public TotalCambio As String
    ''Cambio de moneda y FormasPago
    Public TotalesFormasPago(,) As String

    Public Function GenerarTicket() As Boolean

    End Function

    ''Cambio de moneda y FormasPago
    Public Function VectorFormasPago(ByVal FormaPago As String, ByVal Monto As String, Optional ByVal Sumar As Boolean = False, Optional ByVal Restar As Boolean = False)

        ' Created on first use with EFECTIVO in column 0 at zero, so cash is always the first
        ' payment form.
        If TotalesFormasPago Is Nothing Then
            ReDim TotalesFormasPago(1, 0)

            TotalesFormasPago(0, 0) = "EFECTIVO"
            TotalesFormasPago(1, 0) = RedondearDecimales("0", 2)

        End If

        Dim EsFormaPago As Boolean = False
        Dim Posicion As Integer = 0

        ' The search does not stop at a match, so with duplicate names the last one would win.
        ' Names added below are never duplicated, because they are added only when no match is
        ' found.
        For x As Integer = 0 To TotalesFormasPago.GetUpperBound(1)
            If TotalesFormasPago(0, x) = FormaPago Then
                Posicion = x
                EsFormaPago = True
            End If
        Next

        If EsFormaPago = False Then
            ' ReDim Preserve can change only the last dimension, which is why payment forms are
            ' stored as columns; a new form starts at 0.00.
            ReDim Preserve TotalesFormasPago(1, TotalesFormasPago.GetUpperBound(1) + 1)
            Posicion = TotalesFormasPago.GetUpperBound(1)
            TotalesFormasPago(0, Posicion) = FormaPago
            TotalesFormasPago(1, Posicion) = "0.00"
        End If

        ' Sumar adds Monto, Restar subtracts it, and neither replaces the amount. Both together
        ' add and then subtract, which leaves it as it was except for rounding. Example: with
        ' EFECTIVO at 100.00 and Monto 30, Sumar gives 130.00, Restar 70.00 and neither 30.00. The
        ' new amount is returned.
        If Sumar = True Then
            TotalesFormasPago(1, Posicion) = RedondearDecimales(CDbl(TotalesFormasPago(1, Posicion)) + CDbl(Monto), 2)
            If Restar = True Then
                TotalesFormasPago(1, Posicion) = RedondearDecimales(CDbl(TotalesFormasPago(1, Posicion)) - CDbl(Monto), 2)
            End If
        Else
            If Restar = True Then
                TotalesFormasPago(1, Posicion) = RedondearDecimales(CDbl(TotalesFormasPago(1, Posicion)) - CDbl(Monto), 2)
            Else
                TotalesFormasPago(1, Posicion) = RedondearDecimales(Monto, 2)
            End If
        End If
        Return TotalesFormasPago(1, Posicion)
    End Function

    ''' <summary>
    ''' A linear scan that requires both PRODUCTO_ID and the trimmed barcode to match, and stops at
    ''' the first row that does. With no match, every slot stays Nothing. An exception is shown and
    ''' the array is returned as filled so far. The array comes back as Object.
    ''' </summary>
    Public Function Bus_DatosProductoId(ByVal PRODUCTO_ID As Integer, ByVal CODIGO_BARRA As String)

        ' The slots are positional and read by index in RegistrarVenta: 0 ARTICULO_ID, 1 barcode,
        ' 2 description, 3 price rounded to 2 places, 4 discount percent, 8 currency, and zero in the
        ' rest.
        Dim DatosInventarios(9) As String

        Try
            For x As Integer = 0 To DtDatosInventarioDetalle.Rows.Count - 1
                ' Val turns a non-numeric PRODUCTO_ID into 0.
                If Val(DtDatosInventarioDetalle.Rows(x).Item("PRODUCTO_ID")) = PRODUCTO_ID Then

                    If Trim(DtDatosInventarioDetalle.Rows(x).Item("CODIGO_BARRA")) = Trim(CODIGO_BARRA) Then
                        DatosInventarios(0) = Trim(DtDatosInventarioDetalle.Rows(x).Item("ARTICULO_ID"))
                        DatosInventarios(1) = Trim(DtDatosInventarioDetalle.Rows(x).Item("CODIGO_BARRA"))
                        DatosInventarios(2) = Trim(DtDatosInventarioDetalle.Rows(x).Item("DESCRIPCION"))
                        DatosInventarios(3) = RedondearPrecio(Trim(DtDatosInventarioDetalle.Rows(x).Item("PRECIO")), 2)
                        DatosInventarios(4) = Trim(DtDatosInventarioDetalle.Rows(x).Item("DESCUENTO"))
                        DatosInventarios(5) = 0
                        DatosInventarios(6) = 0
                        DatosInventarios(7) = 0
                        DatosInventarios(8) = "MXN"
                        DatosInventarios(9) = 0

                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return DatosInventarios

    End Function

    ''' <summary>
    ''' Creates the Audio folder if needed and plays ok.wav synchronously, so the caller waits until
    ''' the sound ends; a missing file or any other failure is ignored.
    ''' </summary>
    Public Sub OkPlay()
        Try
            If IO.Directory.Exists(Application.StartupPath + "\Audio") = False Then
                MkDir(Application.StartupPath + "\Audio")
            End If
            My.Computer.Audio.Play(Application.StartupPath + "\Audio\ok.wav", AudioPlayMode.WaitToComplete)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ErrorPlay()
        Try
            If IO.Directory.Exists(Application.StartupPath + "\Audio") = False Then
                MkDir(Application.StartupPath + "\Audio")
            End If
            ' BackgroundLoop repeats the sound until ErrorStop is called. Under Mono it loads the file
            ' on another thread, where a missing file ends the program instead of reaching the Catch.
            If IO.File.Exists(Application.StartupPath + "\Audio\abort.wav") Then My.Computer.Audio.Play(Application.StartupPath + "\Audio\abort.wav", AudioPlayMode.BackgroundLoop)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Stops whatever My.Computer.Audio is playing, including the loop started by ErrorPlay; errors
    ''' are ignored.
    ''' </summary>
    Public Sub ErrorStop()
        Try
            My.Computer.Audio.Stop()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Writes one order, one ticket, one REGISTRO_VENTA row per DtPreordenTemp row, and then one
    ''' payment row for the whole IMPORTE. Returns the ticket number, or 0 when a line or payment
    ''' insert fails or an exception is caught. Rows inserted before a failure are left in place by
    ''' this function.
    ''' </summary>
    Public Function RegistrarVenta(ByVal FORMA_PAGO As String, ByVal MONEDA_HOME As String, ByVal MONEDA_CLIENTE As String, ByVal TIPO_CAMBIO As String, ByVal IMPORTE As String) As Integer

        Try
            Dim ProductoId As Integer = 0
            Dim DatosArticulo As String() = Nothing
            Dim NumTicket As Integer = 0
            Dim Importe_Precio As String
            Dim DescuentoPorciento As String
            Dim Importe_PrecioFinal As String
            Dim Importe_Descuento As String = "0"
            Dim Importe_PrecioSinImpuesto As String
            Dim Importe_Impuesto As String

            NumOrden = 0
            ' The order number comes from the REGISTRO_ORDENES insert and is passed on to the
            ' ticket and to every sale line.
            NumOrden = InsertaTabla_REGISTRO_ORDENES(1, 1, 1, "X", 1, 1)
            NumTicket = InsertaTabla_REGISTRO_TICKETS(NumOrden, 1, 1)

            For i As Integer = 0 To DtPreordenTemp.Rows.Count - 1
                Importe_Descuento = "0"
                ProductoId = CInt(DtPreordenTemp.Rows(i).Item("PRODUCTO_ID"))
                DatosArticulo = Bus_DatosProductoId(ProductoId, DtPreordenTemp.Rows(i).Item("CODIGO_BARRA"))

                If AplicarImpuesto = True Then
                    DatosArticulo(3) = AplicaImpuesto(DatosArticulo(3))
                End If
                Importe_Precio = DatosArticulo(3)
                DescuentoPorciento = DatosArticulo(4)

                ' The price goes through tax (when enabled), then the discount percent, then
                ' six-place rounding, then two-place price rounding. Changing this order changes the
                ' stored cents.
                Importe_PrecioFinal = AplicaDescuento(Importe_Precio, DescuentoPorciento)
                Importe_PrecioFinal = RedondearDecimales(Importe_PrecioFinal, 6)
                Importe_Precio = RedondearPrecio(Importe_Precio, 2)
                Importe_PrecioFinal = RedondearPrecio(Importe_PrecioFinal, 2)
                ' When the pending row's PRECIO_FINAL differs from the recomputed catalog price,
                ' the stored final price becomes the row's IMPORTE and the gap is recorded as the
                ' discount amount. Example: recomputed 100.00, PRECIO_FINAL 95.00 and IMPORTE
                ' 90.00 give Importe_Descuento 10.00 and a final price of 90.00.
                If CDbl(Trim(DtPreordenTemp.Rows(i).Item("PRECIO_FINAL"))) <> CDbl(Importe_PrecioFinal) Then
                    Importe_Descuento = CDbl(Importe_PrecioFinal) - CDbl(Trim(DtPreordenTemp.Rows(i).Item("IMPORTE")))
                    Importe_Descuento = RedondearDecimales(Importe_Descuento, 2)
                    Importe_PrecioFinal = CDbl(Trim(DtPreordenTemp.Rows(i).Item("IMPORTE")))
                    Importe_PrecioFinal = RedondearDecimales(Importe_PrecioFinal, 2)
                End If
                ' The pre-tax price and the tax are each derived from the final price and rounded
                ' to two places separately, so together they can differ from the final price by a
                ' cent.
                Importe_PrecioSinImpuesto = PrecioSinImpuesto(Importe_PrecioFinal)
                Importe_PrecioSinImpuesto = RedondearDecimales(Importe_PrecioSinImpuesto, 2)
                Importe_Impuesto = ImpuestoPrecio(Importe_PrecioFinal)
                Importe_Impuesto = RedondearDecimales(Importe_Impuesto, 2)
                ' Unlike the money values, the discount percent is kept to six places.
                DescuentoPorciento = RedondearDecimales(DescuentoPorciento, 6)

                If (InsertaTabla_REGISTRO_VENTA(NumOrden, ProductoId, DatosArticulo(0), DatosArticulo(1), "X", "X", DatosArticulo(2), Trim(DtPreordenTemp.Rows(i).Item("CANTIDAD")), _
                                                Trim(DtPreordenTemp.Rows(i).Item("UNIDAD")), Importe_Precio, DescuentoPorciento, "0", Importe_Descuento, "0", Importe_PrecioFinal, Importe_PrecioSinImpuesto, Importe_Impuesto)) = True Then

                    If ProductoId <> 0 Then

                    End If
                Else
                    ' Setting NumTicket to 0 both stops the loop's result and keeps the payment
                    ' row below from being written.
                    MsgBox("Error al registrar la venta")
                    NumTicket = 0
                    Exit For

                End If

            Next

            ' A payment is recorded only when every sale line was inserted.
            If NumTicket <> 0 Then
                If InsertaTabla_REGISTRO_PAGOS(NumTicket, FORMA_PAGO, MONEDA_HOME, MONEDA_CLIENTE, TIPO_CAMBIO, IMPORTE, 1) = True Then
                Else
                    MsgBox("Error al Registrar la venta")
                    NumTicket = 0

                End If
            Else

            End If

            RegistrarVenta = NumTicket
        Catch ex As Exception
            MsgBox("Error al guardar el registro")
            MsgBox(ex.Message)
            ' The string "0" is converted to the Integer return value 0, the same failure value
            ' used above.
            RegistrarVenta = "0"
        End Try
    End Function

#End Region

#Region "Afecta Inventario"

    ''' <summary>
    ''' Returns False at once for ORDEN_ID 0. Otherwise it finds the first stock row for the
    ''' product, adds the quantity to VENTAS, recomputes DIFERENCIAS as CAPTURADOS minus VENTAS,
    ''' updates the order's sale lines through EditaEnable_REGISTRO_VENTA, and saves the whole table
    ''' to CatArt.xml. Example: CAPTURADOS 10, VENTAS 3 and quantity 1 give VENTAS 4 and DIFERENCIAS
    ''' 6. Returns whether the product was found.
    ''' </summary>
    Public Function AfectaInventario(Optional ByVal ORDEN_ID As Integer = 0, Optional ByVal PRODUCTO_ID As Integer = 0, Optional ByVal CantidadPorAfectar As Double = 1) As Boolean

        Try
            Dim dtExistenciasIntegrales As New DataTable
            Dim VentasAnteriores As Integer = 0
            Dim Ventas As String = "0"
            Dim Diferencias As String = "0"
            Dim ExitenciaEncontrado As Boolean = True

            If ORDEN_ID = 0 Then
                Return False
            End If

            ' This assigns a reference to the same DataTable, so reading through one name and
            ' writing through the other affects the same rows.
            dtExistenciasIntegrales = DtDatosArticulosExistencias
            ExitenciaEncontrado = False

            For x As Integer = 0 To dtExistenciasIntegrales.Rows.Count - 1
                ' The column name includes the PRODUCTOS_CONTROL table prefix as it comes out of
                ' the joined query.
                If Val(Trim(dtExistenciasIntegrales.Rows(x).Item("PRODUCTOS_CONTROL.PRODUCTO_ID"))) = PRODUCTO_ID Then
                    Ventas = Val(Trim(dtExistenciasIntegrales.Rows(x).Item("VENTAS"))) + CantidadPorAfectar
                    Diferencias = Val(Trim(dtExistenciasIntegrales.Rows(x).Item("CAPTURADOS"))) - Val(Ventas)
                    ExitenciaEncontrado = True
                    DtDatosArticulosExistencias.Rows(x).Item("VENTAS") = Ventas
                    DtDatosArticulosExistencias.Rows(x).Item("DIFERENCIAS") = Diferencias
                    EditaEnable_REGISTRO_VENTA("ORDEN_ID=" & ORDEN_ID, 2)

                    DtDatosArticulosExistencias.WriteXml(Application.StartupPath & "\CatArt.xml")
                    Exit For

                End If
            Next

            If ExitenciaEncontrado = True Then
            End If

            Return ExitenciaEncontrado

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False

        End Try

    End Function

#End Region

#Region "Corte"

    ''' <summary>
    ''' Sums IMPORTE over payments with ENABLE=1, the ones not yet cut or cancelled. When that query
    ''' is empty, it reads the whole table again but checks only its first row.
    ''' </summary>
    Public Function TotalVentasCorte() As Double
        Dim DtTotalVentas As New DataTable
        Dim TotalVentas As Double
        DtTotalVentas = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=1")
        If DtTotalVentas.Rows.Count = 0 Then
            DtTotalVentas = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS")
            If DtTotalVentas.Rows.Count = 0 Then
                TotalVentas = 0
            Else
                If DtTotalVentas.Rows(0).Item("ENABLE") = 1 Then
                    TotalVentas = TotalVentas + DtTotalVentas.Rows(0).Item("IMPORTE")
                End If
            End If
        Else
            For i As Integer = 0 To DtTotalVentas.Rows.Count - 1
                TotalVentas = TotalVentas + DtTotalVentas.Rows(i).Item("IMPORTE")
            Next
        End If
        Return TotalVentas
    End Function

    ''' <summary>
    ''' Returns MONTO_CAJA from the first row for the register, or 0 when there is none.
    ''' </summary>
    Public Function TotalCajaCorte(CAJA_ID As Integer) As Double
        Dim DtMontoCaja As New DataTable
        Dim TotalMontoCaja As Double
        DtMontoCaja = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_CAJAS WHERE CAJA_ID=" & CAJA_ID)
        If DtMontoCaja.Rows.Count = 0 Then
            Return 0
        End If
        TotalMontoCaja = DtMontoCaja.Rows(0).Item("MONTO_CAJA")
        Return TotalMontoCaja
    End Function

    ''Cambio de moneda
    Public Function TotalEfectivoCorte()
        ' Sums IMPORTE of enabled payments whose trimmed FORMA_PAGO is EFECTIVO, giving 0 when
        ' there are none; the result is returned as Object.
        Dim DtTotalEfectivo As New DataTable
        Dim TotalEfectivo As Double
        DtTotalEfectivo = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS WHERE TRIM(FORMA_PAGO)='EFECTIVO' AND ENABLE=1")
        For x As Integer = 0 To DtTotalEfectivo.Rows.Count - 1
            TotalEfectivo = TotalEfectivo + DtTotalEfectivo.Rows(x).Item("IMPORTE")
        Next
        Return TotalEfectivo
    End Function

    ''' <summary>
    ''' Marks the ticket's payment rows and then its ticket row with ENABLE=2 and the modification
    ''' date and time, which takes them out of the ENABLE=1 totals. The ticket row is updated only
    ''' if the payment update returns True, and each failure shows a message.
    ''' </summary>
    Public Sub CorteVentas(ByVal TICKET_ID As Integer)
        Dim _Campos(2) As String
        Dim _Tipo_Campos(2) As String
        Dim _Valor_Campos(2) As String
        ' FechaSistema's getter returns only the date part as text.
        Dim _Fecha As String = FechaSistema
        Dim _Hora As String = Replace(TimeString, "-", ":")

        _Campos(0) = "FECHA_MODIFICADO"
        _Tipo_Campos(0) = "CHAR(10)"
        _Valor_Campos(0) = _Fecha

        _Campos(1) = "HORA_MODIFICADO"
        _Tipo_Campos(1) = "CHAR(10)"
        _Valor_Campos(1) = _Hora

        _Campos(2) = "ENABLE"
        _Tipo_Campos(2) = "CHAR"
        _Valor_Campos(2) = 2

        ' The payment table's ticket column is named TICKED_ID, while REGISTRO_TICKETS uses
        ' TICKET_ID.
        If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_PAGOS", _Campos, _Tipo_Campos, _Valor_Campos, "TICKED_ID=" & TICKET_ID) Then
            _Campos(0) = "FECHA_MODIFICADO"
            _Tipo_Campos(0) = "CHAR(10)"
            _Valor_Campos(0) = _Fecha

            _Campos(1) = "HORA_MODIFICADO"
            _Tipo_Campos(1) = "CHAR(10)"
            _Valor_Campos(1) = _Hora

            _Campos(2) = "ENABLE"
            _Tipo_Campos(2) = "CHAR"
            _Valor_Campos(2) = 2

            If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_TICKETS", _Campos, _Tipo_Campos, _Valor_Campos, "TICKET_ID=" & TICKET_ID) Then
                _Campos(0) = "FECHA_MODIFICADO"
                _Tipo_Campos(0) = "CHAR(10)"
                _Valor_Campos(0) = _Fecha

                _Campos(1) = "HORA_MODIFICADO"
                _Tipo_Campos(1) = "CHAR(10)"
                _Valor_Campos(1) = _Hora

                _Campos(2) = "ENABLE"
                _Tipo_Campos(2) = "CHAR"
                _Valor_Campos(2) = 2
            Else
                MsgBox("Error al acltualizar el corte de ventas")
            End If
        Else
            MsgBox("Error al acltualizar el corte de ventas")
        End If

    End Sub

    ''Cambio para tomar los valores de la tabla de recepciones
    Public Function TotalDevolucionesCorte() As Double()
        ' Returns three sums: index 0 is the total returns, 1 the cash (EFECTIVO) part, and 2
        ' everything else. A missing table or an empty table gives zeros, and a single row counts
        ' only if ENABLE is 1. With several rows, only ENABLE=1 rows are read again and added up.
        ' Example: enabled EFECTIVO 50 and TARJETA 20 give 70, 50 and 20.
        Dim TotalDevoluciones(2) As Double
        If AC_PDV.TablaExiste(ConexionAccessPDV, "TIPOS_DEVOLUCION") = False Then
            TotalDevoluciones(0) = 0
            TotalDevoluciones(1) = 0
            TotalDevoluciones(2) = 0
            Return TotalDevoluciones
        End If
        Dim DtTipoDevolucion As New DataTable
        DtTipoDevolucion = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM TIPOS_DEVOLUCION")
        If DtTipoDevolucion.Rows.Count = 0 Then
            TotalDevoluciones(0) = 0
            TotalDevoluciones(1) = 0
            TotalDevoluciones(2) = 0
            Return TotalDevoluciones
        Else
            If DtTipoDevolucion.Rows.Count = 1 Then
                If DtTipoDevolucion.Rows(0).Item("ENABLE") = 1 Then
                    If Trim(DtTipoDevolucion.Rows(0).Item("TIPO")) = "EFECTIVO" Then
                        TotalDevoluciones(1) = DtTipoDevolucion.Rows(0).Item("MONTO")
                        TotalDevoluciones(2) = 0
                    Else
                        TotalDevoluciones(1) = 0
                        TotalDevoluciones(2) = DtTipoDevolucion.Rows(0).Item("MONTO")
                    End If
                    TotalDevoluciones(0) = DtTipoDevolucion.Rows(0).Item("MONTO")
                    Return TotalDevoluciones
                Else
                    TotalDevoluciones(0) = 0
                    TotalDevoluciones(1) = 0
                    TotalDevoluciones(2) = 0
                    Return TotalDevoluciones
                End If
            Else
                DtTipoDevolucion = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM TIPOS_DEVOLUCION WHERE ENABLE=1")
                If DtTipoDevolucion.Rows.Count = 0 Then
                    TotalDevoluciones(0) = 0
                    TotalDevoluciones(1) = 0
                    TotalDevoluciones(2) = 0
                    Return TotalDevoluciones
                Else
                    TotalDevoluciones(0) = 0
                    TotalDevoluciones(1) = 0
                    TotalDevoluciones(2) = 0
                    For x As Integer = 0 To DtTipoDevolucion.Rows.Count - 1
                        If Trim(DtTipoDevolucion.Rows(x).Item("TIPO")) = "EFECTIVO" Then
                            TotalDevoluciones(1) += DtTipoDevolucion.Rows(x).Item("MONTO")
                        Else
                            TotalDevoluciones(2) += DtTipoDevolucion.Rows(x).Item("MONTO")
                        End If
                        TotalDevoluciones(0) += DtTipoDevolucion.Rows(x).Item("MONTO")
                    Next
                    Return TotalDevoluciones
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets ENABLE=0 with the modification date and time on the payments, then the sale lines, then
    ''' the ticket. Each step runs only if the previous update returned True. The connection is
    ''' closed on every path, and any exception is shown and gives False.
    ''' </summary>
    Public Function CancelaTicket(TICKET_ID As Integer) As Boolean
        Dim _Campos(2) As String
        Dim _Tipo_Campos(2) As String
        Dim _Valor_Campos(2) As String
        Dim _Fecha As String = FechaSistema
        Dim _Hora As String = Replace(TimeString, "-", ":")

        _Campos(0) = "FECHA_MODIFICADO"
        _Tipo_Campos(0) = "CHAR(10)"
        _Valor_Campos(0) = _Fecha

        _Campos(1) = "HORA_MODIFICADO"
        _Tipo_Campos(1) = "CHAR(10)"
        _Valor_Campos(1) = _Hora

        _Campos(2) = "ENABLE"
        _Tipo_Campos(2) = "CHAR"
        _Valor_Campos(2) = 0
        Try
            ' The connection is opened explicitly here so the three updates and the query run
            ' between this call and the CerrarConexion calls.
            AC_PDV.AbrirConexion(ConexionAccessPDV)
            If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_PAGOS", _Campos, _Tipo_Campos, _Valor_Campos, "TICKED_ID=" & TICKET_ID) Then
                _Campos(0) = "FECHA_MODIFICADO"
                _Tipo_Campos(0) = "CHAR(10)"
                _Valor_Campos(0) = _Fecha

                _Campos(1) = "HORA_MODIFICADO"
                _Tipo_Campos(1) = "CHAR(10)"
                _Valor_Campos(1) = _Hora

                _Campos(2) = "ENABLE"
                _Tipo_Campos(2) = "CHAR"
                _Valor_Campos(2) = 0

                Dim DtTicket As New DataTable

                DtTicket = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_VENTA WHERE ORDEN_ID=" & TICKET_ID)

                If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_VENTA", _Campos, _Tipo_Campos, _Valor_Campos, "ORDEN_ID=" & TICKET_ID) Then
                    _Campos(0) = "FECHA_MODIFICADO"
                    _Tipo_Campos(0) = "CHAR(10)"
                    _Valor_Campos(0) = _Fecha

                    _Campos(1) = "HORA_MODIFICADO"
                    _Tipo_Campos(1) = "CHAR(10)"
                    _Valor_Campos(1) = _Hora

                    _Campos(2) = "ENABLE"
                    _Tipo_Campos(2) = "CHAR"
                    _Valor_Campos(2) = 0

                    If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_TICKETS", _Campos, _Tipo_Campos, _Valor_Campos, "TICKET_ID=" & TICKET_ID) Then
                        AC_PDV.CerrarConexion()
                        Return True
                    Else
                        AC_PDV.CerrarConexion()
                        Return False
                    End If
                Else
                    AC_PDV.CerrarConexion()
                    Return False
                End If
            Else
                AC_PDV.CerrarConexion()
                Return False
            End If
        Catch ex As Exception
            AC_PDV.CerrarConexion()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region "Buscadores"

    ''' <summary>
    ''' Both searches open their forms modally, so the caller waits until the dialog closes.
    ''' </summary>
    Public Sub BuscaCliente()
        BuscarCliente.ShowDialog()
    End Sub

    Public Sub BuscaAgente()
        BuscarAgente.ShowDialog()
    End Sub

#End Region

    ''' <summary>
    ''' Saltar skips the check and returns True. Otherwise the order counts as paid when it has
    ''' tickets, every ticket has at least one payment row, and the payments add up to at least
    ''' TotalOrdenId. Payments are summed whatever their ENABLE value. Example: a total of 150 with
    ''' payments of 100 and 50 gives True.
    ''' </summary>
    Public Function ValidaOrdenPagada(ByVal ORDEN_ID As Integer, Optional ByVal Saltar As Boolean = False) As Boolean

        Dim DtTickets As New DataTable
        Dim DtPagos As New DataTable
        Dim TotalOrden As Double = 0
        Dim TotalPago As Double = 0

        If Saltar = True Then
            Return True
        End If

        DtTickets = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_TICKETS WHERE ORDEN_ID=" & ORDEN_ID)
        ' TotalOrdenId returns -1 when its query throws, and the comparison below then returns
        ' True for any non-negative payment sum.
        TotalOrden = TotalOrdenId(ORDEN_ID)
        If DtTickets.Rows.Count = 0 Then
            Return False
        Else
            For i As Integer = 0 To DtTickets.Rows.Count - 1
                DtPagos = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_PAGOS WHERE TICKED_ID=" & DtTickets.Rows(i).Item("TICKET_ID"))
                If DtPagos.Rows.Count = 0 Then
                    Return False
                Else
                    For x As Integer = 0 To DtPagos.Rows.Count - 1
                        TotalPago = TotalPago + CDbl(Trim(DtPagos.Rows(x).Item("IMPORTE")))
                    Next
                End If
            Next

            If TotalPago < TotalOrden Then
                Return False
            Else
                Return True
            End If
        End If

    End Function

    ''' <summary>
    ''' Sums PRECIO_FINAL_NETO over all of the order's sale lines, whatever their ENABLE value.
    ''' Returns 0 when there are no lines, and -1 after showing the message when an exception
    ''' occurs.
    ''' </summary>
    Public Function TotalOrdenId(ByVal ORDEN_ID As Integer) As Double
        Try
            Dim DtTotalOrdenId As New DataTable
            Dim TotalOrden As Double = 0
            DtTotalOrdenId = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_VENTA WHERE ORDEN_ID=" & ORDEN_ID)
            If DtTotalOrdenId.Rows.Count = 0 Then
                Return 0
            Else
                For i As Integer = 0 To DtTotalOrdenId.Rows.Count - 1
                    TotalOrden += CDbl(Trim(DtTotalOrdenId.Rows(i).Item("PRECIO_FINAL_NETO")))
                Next
                Return TotalOrden
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return -1
        End Try
    End Function

End Module
