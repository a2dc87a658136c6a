' Keeps four local Access files (DB_PDV, DB_TMP, DB_CTG and DB_CFG in the Data folder beside the
' executable) and their tables, and wraps the inserts, updates and deletes made on them. Each file
' has its own AccessControl instance and connection string, both built once when the module loads,
' and each call below uses the instance and connection of the same file. The inserts and updates
' assume that their file and table exist, which ValidaTablas sets up at startup, so it has to run
' first. Writes pass three parallel arrays of column names, SQL types and values, and a failure at
' most shows a message box. The module-wide DataTables hold state shared with callers, and
' SelectDataTable filters them into copies.
Imports EvvaRia.AccesoDatos
Imports EvvaRia.DatosGlobales
Imports System.IO
Imports EvvaRia.Negocios

''' <summary>
''' Being a Module, every field is a single program-wide instance. Its field initializers run in the
''' order they are written, so each connection string is built after the path and the AccessControl
''' it reads; moving a Conexion line above its Ruta or AccessControl line would hand Conexion an
''' empty path or a Nothing object.
''' </summary>
Module DataBaseControl
    ''' <summary>
    ''' One AccessControl per file. Every call in this module pairs AC_PDV with ConexionAccessPDV,
    ''' AC_TMP with ConexionAccessTMP and AC_CTG with ConexionAccessCTG; AC_CFG is used only to
    ''' build ConexionAccessCFG.
    ''' </summary>
    Public AC_PDV As New AccessControl
    Public AC_CTG As New AccessControl
    Public AC_CFG As New AccessControl
    Public AC_TMP As New AccessControl
    'Carpeta Recursos
    Public DirDbPDV As String = Application.StartupPath + "\Data"
    Public DirDbTMP As String = Application.StartupPath + "\Data"
    Public DirDbCTG As String = Application.StartupPath + "\Data"
    Public DirDbCFG As String = Application.StartupPath + "\Data"

    ''' <summary>
    ''' Every Ruta is built from DirDbPDV rather than from its own Dir field. This gives the same
    ''' result only while the four Dir fields hold equal strings.
    ''' </summary>
    Public RutaDbPDV As String = DirDbPDV + "\DB_PDV.mdb"
    ''' <summary>
    ''' Conexion receives the file path and two empty strings. The result is computed once, at
    ''' module load, so changing RutaDbPDV later does not change ConexionAccessPDV.
    ''' </summary>
    Public ConexionAccessPDV As String = AC_PDV.Conexion(RutaDbPDV, "", "")
    Public RutaDbTMP As String = DirDbPDV + "\DB_TMP.mdb"
    Public ConexionAccessTMP As String = AC_TMP.Conexion(RutaDbTMP, "", "")
    Public RutaDbCTG As String = DirDbPDV + "\DB_CTG.mdb"
    Public ConexionAccessCTG As String = AC_CTG.Conexion(RutaDbCTG, "", "")

    ''' <summary>
    ''' DB_CFG.mdb gets a path and a connection, but no table in this module is created in it, read
    ''' from it or written to it.
    ''' </summary>
    Public RutaDbCFG As String = DirDbPDV + "\DB_CFG.mdb"
    Public ConexionAccessCFG As String = AC_CFG.Conexion(RutaDbCFG, "", "")

    ''' <summary>
    ''' Program-wide tables that start empty. Within this module only DtApertura is read and
    ''' DtAperturaFiltro written, both by EditaTabla_REGISTRO_APERTURAS; the others are not touched
    ''' here.
    ''' </summary>
    Public DtDatosInventarioDetalle As New DataTable
    Public DtDatosArticulosExistencias As New DataTable
    Public DtPreordenTemp As New DataTable
    Public DtCliente As New DataTable
    Public DtClienteDetalle As New DataTable
    Public DtFacturacion As New DataTable
    Public DtDireccionEnvio As New DataTable
    ''' <summary>
    ''' Must already hold REGISTRO_APERTURAS rows, with APERTURA_ID and ENABLE columns, before
    ''' EditaTabla_REGISTRO_APERTURAS runs, because that method filters this table instead of
    ''' querying the file.
    ''' </summary>
    Public DtApertura As New DataTable
    Public DtCierre As New DataTable
    ''' <summary>
    ''' Overwritten by each call to EditaTabla_REGISTRO_APERTURAS, so any reader sees the result of
    ''' the most recent call.
    ''' </summary>
    Public DtAperturaFiltro As New DataTable
    Public DtCierreFiltro As New DataTable

    ''' <summary>
    ''' Returns a new table with Dt's columns, holding copies of the rows that match WhereSelect,
    ''' sorted by OrderBySelect; Dt itself is left as it was. Both arguments use DataTable.Select
    ''' expression syntax, e.g. "ENABLE=1" and "APERTURA_ID DESC". Any error, such as an unknown
    ''' column or a malformed filter, yields the empty copy instead of an exception, so a caller
    ''' cannot tell a bad filter from a filter that matched nothing.
    ''' </summary>
    Public Function SelectDataTable(ByVal Dt As DataTable, ByVal WhereSelect As String, ByVal OrderBySelect As String) As DataTable
        ' Clone copies only the schema (columns, types and constraints), so DtClone starts with no
        ' rows and the source rows are never shared with the result.
        Dim DtClone As DataTable = Dt.Clone
        Try
            ' Empty strings for both arguments select every row in the table's default order. For
            ' WhereSelect with text typed by the user, TextoLike makes wildcards and quotes
            ' literal first.
            Dim drSelect() As DataRow = Dt.Select(WhereSelect, OrderBySelect)
            For Each row As DataRow In drSelect
                ' ImportRow copies a row's values and its row state into DtClone. Rows.Add would
                ' reject these rows because they already belong to Dt.
                DtClone.ImportRow(row)
            Next
            Return DtClone
        Catch ex As Exception
            ' Clear drops any rows imported before the failure, so the caller gets an empty result
            ' rather than a partial one.
            DtClone.Clear()
            Return DtClone
        End Try
    End Function

    ''' <summary>
    ''' Makes typed text literal inside a DataTable like pattern: quotes are doubled, and the
    ''' wildcard and bracket characters are wrapped in brackets.
    ''' </summary>
    Public Function TextoLike(ByVal Texto As String) As String
        Dim Resultado As New System.Text.StringBuilder
        ' Each character is handled on its own, so the output grows by one character for each
        ' quote and by two for each bracketed character.
        For Each Caracter As Char In Texto
            Select Case Caracter
                ' Doubling the quote keeps it inside a '...' literal in a filter expression.
                ' Without it, a name such as O'Neil would end the literal after the O.
                Case "'"c
                    Resultado.Append("''")
                ' Worked examples: "50% a*b" becomes "50[%] a[*]b", and "[x]" becomes "[[]x[]]",
                ' because each bracket is itself wrapped in brackets.
                Case "*"c, "%"c, "["c, "]"c
                    Resultado.Append("[").Append(Caracter).Append("]")
                Case Else
                    Resultado.Append(Caracter)
            End Select
        Next
        Return Resultado.ToString
    End Function

    ''' <summary>
    ''' Startup check for the data folder, the four .mdb files and every table this module uses. The
    ''' order matters: folders first, then files, then tables, because TablaExiste and the creators
    ''' need the file to exist. If a missing file can be neither copied from brasavik.mdb nor
    ''' created, the program stops.
    ''' </summary>
    Public Sub ValidaTablas()
        ' The four tests check different fields, but each one creates DirDbPDV. Because all four
        ' fields hold the same path, the first test that finds the folder absent creates it, and
        ' the other three then find it in place.
        If Not Directory.Exists(DirDbCFG) Then
            MkDir(DirDbPDV)
        End If
        If Not Directory.Exists(DirDbPDV) Then
            MkDir(DirDbPDV)
        End If
        If Not Directory.Exists(DirDbCTG) Then
            MkDir(DirDbPDV)
        End If
        If Not Directory.Exists(DirDbTMP) Then
            MkDir(DirDbPDV)
        End If


        ' A missing file is copied from the brasavik.mdb template next to the executable, and
        ' CrearTablas then adds the tables. Without the template, CreaFile_brasavik builds the
        ' file, and the program stops only if that also returns False. When several files are
        ' missing on a first run, CrearTablas runs once for each file copied.
        If Not File.Exists(RutaDbCFG) Then
            ' The template is looked up in the executable's own folder, not in Data. FileCopy
            ' writes it under the target file's name.
            If File.Exists(Application.StartupPath + "\brasavik.mdb") Then
                FileCopy(Application.StartupPath + "\brasavik.mdb", RutaDbCFG)
                ' CrearTablas uses only the PDV, CTG and TMP connections. After copying DB_CFG.mdb
                ' it therefore works on the other three files, not on the file just copied.
                CrearTablas()

            Else
                ' When CreaFile_brasavik succeeds, no tables are added at this point; the
                ' TablaExiste checks further down create each table in the file it belongs to.
                If Not CreaFile_brasavik(RutaDbCFG) Then
                    ' End terminates the program right after the message, so no later startup step
                    ' runs. The same stop appears for each of the four files.
                    MsgBox("Error al Crear la base de Datos. No se encuantra la Base de Datos BRASAVIK", MsgBoxStyle.Critical)
                    End
                End If
            End If
        End If

        ' Same pattern for DB_PDV.mdb. Here CrearTablas does reach the file just copied, because
        ' most creators use ConexionAccessPDV.
        If Not File.Exists(RutaDbPDV) Then
            If File.Exists(Application.StartupPath + "\brasavik.mdb") Then
                FileCopy(Application.StartupPath + "\brasavik.mdb", RutaDbPDV)
                CrearTablas()

            Else
                If Not CreaFile_brasavik(RutaDbPDV) Then
                    MsgBox("Error al Crear la base de Datos. No se encuantra la Base de Datos BRASAVIK", MsgBoxStyle.Critical)
                    End
                End If
            End If
        End If

        ' Same pattern for DB_CTG.mdb, which receives the user, permission, product, customer and
        ' agent tables.
        If Not File.Exists(RutaDbCTG) Then
            If File.Exists(Application.StartupPath + "\brasavik.mdb") Then
                FileCopy(Application.StartupPath + "\brasavik.mdb", RutaDbCTG)
                CrearTablas()

            Else
                If Not CreaFile_brasavik(RutaDbCTG) Then
                    MsgBox("Error al Crear la base de Datos. No se encuantra la Base de Datos BRASAVIK", MsgBoxStyle.Critical)
                    End
                End If
            End If
        End If

        ' Same pattern for DB_TMP.mdb, which receives PREORDEN_TEMP and the three TEMP_ tables.
        If Not File.Exists(RutaDbTMP) Then
            If File.Exists(Application.StartupPath + "\brasavik.mdb") Then
                FileCopy(Application.StartupPath + "\brasavik.mdb", RutaDbTMP)
                CrearTablas()

            Else
                If Not CreaFile_brasavik(RutaDbTMP) Then
                    MsgBox("Error al Crear la base de Datos. No se encuantra la Base de Datos BRASAVIK", MsgBoxStyle.Critical)
                    End
                End If
            End If
        End If

        ' From here on, each table is checked in its own file and created only when TablaExiste
        ' reports it absent. A rerun therefore adds only what is absent and leaves existing tables
        ' and their rows untouched. The pass also covers any table that an earlier step left out.
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_ORDENES", 0) Then
            CreaTabla_REGISTRO_ORDENES()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_VENTA", 0) Then
            CreaTabla_REGISTRO_VENTA()
        End If
        'REGISTRO_TICKETS
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_TICKETS", 0) Then
            CreaTabla_REGISTRO_TICKETS()
        End If
        'TABLA_PAGOS
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_PAGOS", 0) Then
            CreaTabla_REGISTRO_PAGOS()
        End If
        ' PREORDEN_TEMP and the TEMP_ tables are checked through AC_TMP and ConexionAccessTMP,
        ' because their creators write to DB_TMP.mdb.
        If Not AC_TMP.TablaExiste(ConexionAccessTMP, "PREORDEN_TEMP", 0) Then
            CrearTabla_PREORDEN_TEMP()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "AUTORIZACIONES_TARJETA", 0) Then
            CrearTabla_AUTORIZACIONES_TARJETA()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_CAJAS", 0) Then
            CrearTabla_REGISTRO_CAJAS()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_CORTES", 0) Then
            CrearTabla_REGISTRO_CORTES()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_DOCUMENTOS", 0) Then
            CrearTabla_REGISTRO_DOCUMENTOS()
        End If
        ' User, permission, product, customer and agent tables are checked in DB_CTG.mdb, matching
        ' the connection that their creators use.
        If Not AC_CTG.TablaExiste(ConexionAccessCTG, "REGISTRO_USUARIOS", 0) Then
            CrearTabla_REGISTRO_USUARIOS()
        End If
        If Not AC_CTG.TablaExiste(ConexionAccessCTG, "USUARIOS_PERMISOS", 0) Then
            CrearTabla_USUARIOS_PERMISOS()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "CORTE_TICKET", 0) Then
            CrearTabla_CORTE_TICKET()
        End If
        If Not AC_CTG.TablaExiste(ConexionAccessCTG, "PRODUCTOS_CONTROL", 0) Then
            CrearTabla_PRODUCTOS_CONTROL()
        End If
        If Not AC_CTG.TablaExiste(ConexionAccessCTG, "PRODUCTOS_DETALLE", 0) Then
            CrearTabla_PRODUCTOS_DETALLE()
        End If
        If Not AC_CTG.TablaExiste(ConexionAccessCTG, "REGISTRO_CLIENTES", 0) Then
            CrearTabla_REGISTRO_CLIENTES()
        End If
        If Not AC_CTG.TablaExiste(ConexionAccessCTG, "REGISTRO_AGENTES", 0) Then
            CrearTabla_REGISTRO_AGENTES()
        End If
        If Not AC_TMP.TablaExiste(ConexionAccessTMP, "TEMP_CLIENTE", 0) Then
            CrearTabla_TEMP_CLIENTE()
        End If
        If Not AC_TMP.TablaExiste(ConexionAccessTMP, "TEMP_FACTURACION", 0) Then
            CrearTabla_TEMP_FACTURACION()
        End If
        If Not AC_TMP.TablaExiste(ConexionAccessTMP, "TEMP_DIRECCION_ENVIO", 0) Then
            CrearTabla_TEMP_DIRECCION_ENVIO()
        End If
        ' Presale, returns, electronic balance, openings and closings all belong to DB_PDV.mdb,
        ' together with orders, sales, tickets, payments, registers and cuts.
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "PREVENTA_CONTROL", 0) Then
            CrearTabla_PREVENTA_CONTROL()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "DEVOLUCIONES_CONTROL", 0) Then
            CreaTabla_DEVOLUCIONES_CONTROL()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_DEVOLUCION", 0) Then
            CreaTabla_REGISTRO_DEVOLUCION()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "SALDO_ELECTRONICO", 0) Then
            CreaTabla_SALDO_ELECTRONICO()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "MOTIVO_DEVOLUCION", 0) Then
            CreaTabla_MOTIVO_DEVOLUCION()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "TIPOS_DEVOLUCION", 0) Then
            CreaTabla_TIPOS_DEVOLUCION()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_APERTURAS", 0) Then
            CrearTabla_REGISTRO_APERTURAS()
        End If
        If Not AC_PDV.TablaExiste(ConexionAccessPDV, "REGISTRO_CIERRES", 0) Then
            CrearTabla_REGISTRO_CIERRES()
        End If
    End Sub

    ''' <summary>
    ''' Calls the creators one after another without checking whether a table exists. Each creator
    ''' handles its own failure, at most with a message, and the next creator still runs.
    ''' REGISTRO_DIRECCIONES is not in this sequence and is not among the ValidaTablas checks.
    ''' </summary>
    Private Sub CrearTablas()
        CreaTabla_REGISTRO_ORDENES()
        CreaTabla_REGISTRO_VENTA()
        CreaTabla_REGISTRO_TICKETS()
        CreaTabla_REGISTRO_PAGOS()
        CrearTabla_PRODUCTOS_CONTROL()
        CrearTabla_PRODUCTOS_DETALLE()
        CrearTabla_PREORDEN_TEMP()
        CrearTabla_AUTORIZACIONES_TARJETA()
        CrearTabla_REGISTRO_CAJAS()
        CrearTabla_REGISTRO_CORTES()
        CrearTabla_REGISTRO_DOCUMENTOS()
        CrearTabla_REGISTRO_USUARIOS()
        CrearTabla_USUARIOS_PERMISOS()
        CrearTabla_CORTE_TICKET()
        CrearTabla_PRODUCTOS_CONTROL()
        CrearTabla_PRODUCTOS_DETALLE()
        CrearTabla_REGISTRO_CLIENTES()
        CrearTabla_REGISTRO_AGENTES()
        CrearTabla_TEMP_CLIENTE()
        CrearTabla_TEMP_FACTURACION()
        CrearTabla_TEMP_DIRECCION_ENVIO()
        CrearTabla_PREVENTA_CONTROL()
        CreaTabla_DEVOLUCIONES_CONTROL()
        CreaTabla_REGISTRO_DEVOLUCION()
        CreaTabla_SALDO_ELECTRONICO()
        CreaTabla_TIPOS_DEVOLUCION()
        CreaTabla_MOTIVO_DEVOLUCION()
        CrearTabla_REGISTRO_APERTURAS()
        CrearTabla_REGISTRO_CIERRES()
    End Sub

#Region "Tablas Creadas y Detalle"
    ''' <summary>
    ''' Builds REGISTRO_CIERRES in DB_PDV.mdb. NUM_COLUMNAS is the upper array bound, not the count:
    ''' 12 gives indices 0 to 12, which is thirteen columns. Amounts are CHAR(50) text, and
    ''' FECHA_CIERRE is the only DATE column; the registration and modification stamps are CHAR(10)
    ''' text.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_CIERRES()
        Const NUM_COLUMNAS As Integer = 12
        ' VB declares arrays by their upper bound. To add a column, raise NUM_COLUMNAS by one and
        ' fill both arrays at the new index. A slot left unset would become a lone space after the
        ' loop below, because Nothing concatenates as an empty string.
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "CIERRE_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "TIENDA_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "VENTA"
        cTiposColumnas(2) = "CHAR(50)"
        cNombresColumnas(3) = "EFECTIVO"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "TARJETA"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "DOCUMENTOS"
        cTiposColumnas(5) = "CHAR(50)"
        cNombresColumnas(6) = "USUARIO"
        cTiposColumnas(6) = "INT"
        cNombresColumnas(7) = "FECHA_CIERRE"
        cTiposColumnas(7) = "DATE"
        cNombresColumnas(8) = "FECHA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "HORA_REGISTRO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "FECHA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cNombresColumnas(11) = "HORA_MODIFICADO"
        cTiposColumnas(11) = "CHAR(10)"
        cNombresColumnas(12) = "ENABLE"
        cTiposColumnas(12) = "INT"

        ' Turns each name into a column definition such as "CIERRE_ID AUTOINCREMENT" or "VENTA
        ' CHAR(50)". Only these combined strings reach CrearTabla; cTiposColumnas itself is not
        ' passed on.
        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        ' CIERRE_ID is named as the key column. A False result shows a message only when
        ' MsgBoxesCajaV10 is set; otherwise the failure passes silently and ValidaTablas carries
        ' on.
        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_CIERRES", cNombresColumnas, "CIERRE_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CIERRES", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same layout as REGISTRO_CIERRES, with FECHA_APERTURA in slot 7.
    ''' InsertaTabla_REGISTRO_APERTURAS fills every column except APERTURA_ID, and
    ''' EditaTabla_REGISTRO_APERTURAS changes ENABLE by APERTURA_ID.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_APERTURAS()
        Const NUM_COLUMNAS As Integer = 12
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "APERTURA_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "TIENDA_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "VENTA"
        cTiposColumnas(2) = "CHAR(50)"
        cNombresColumnas(3) = "EFECTIVO"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "TARJETA"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "DOCUMENTOS"
        cTiposColumnas(5) = "CHAR(50)"
        cNombresColumnas(6) = "USUARIO"
        cTiposColumnas(6) = "INT"
        cNombresColumnas(7) = "FECHA_APERTURA"
        cTiposColumnas(7) = "DATE"
        cNombresColumnas(8) = "FECHA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "HORA_REGISTRO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "FECHA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cNombresColumnas(11) = "HORA_MODIFICADO"
        cTiposColumnas(11) = "CHAR(10)"
        cNombresColumnas(12) = "ENABLE"
        cTiposColumnas(12) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_APERTURAS", cNombresColumnas, "APERTURA_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_APERTURAS", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Four columns, indices 0 to 3, in DB_PDV.mdb. The text columns use the type string CHAR(0)
    ''' exactly as written. PREVENTA_ID is generated, and InsertaTabla_PREVENTA_CONTROL reads it
    ''' back after each insert.
    ''' </summary>
    Public Sub CrearTabla_PREVENTA_CONTROL()
        Const NUM_COLUMNAS As Integer = 3
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "PREVENTA_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "CLAVE"
        cTiposColumnas(1) = "CHAR(0)"
        cNombresColumnas(2) = "NOMBRE"
        cTiposColumnas(2) = "CHAR(0)"
        cNombresColumnas(3) = "TOTAL"
        cTiposColumnas(3) = "CHAR(0)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "PREVENTA_CONTROL", cNombresColumnas, "PREVENTA_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TEMP_CLIENTE", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lives in DB_TMP.mdb. CLIENTE_ID is a plain INT supplied by the caller and named as the key,
    ''' unlike the generated ids of most other tables. There are no date or ENABLE columns, so
    ''' InsertaTabla_TEMP_CLIENTE writes exactly these four.
    ''' </summary>
    Public Sub CrearTabla_TEMP_CLIENTE()
        Const NUM_COLUMNAS As Integer = 3
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "CLIENTE_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "CLAVE_CLIENTE"
        cTiposColumnas(1) = "CHAR(0)"
        cNombresColumnas(2) = "NOMBRE"
        cTiposColumnas(2) = "CHAR(0)"
        cNombresColumnas(3) = "DIRECCION"
        cTiposColumnas(3) = "CHAR(0)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_TMP.CrearTabla(ConexionAccessTMP, "TEMP_CLIENTE", cNombresColumnas, "CLIENTE_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TEMP_CLIENTE", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Four columns in DB_TMP.mdb, also keyed on a caller-supplied CLIENTE_ID, holding the billing
    ''' name, RFC and billing address as CHAR(0)-typed text.
    ''' </summary>
    Public Sub CrearTabla_TEMP_FACTURACION()
        Const NUM_COLUMNAS As Integer = 3
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "CLIENTE_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "RAZON_SOCIAL"
        cTiposColumnas(1) = "CHAR(0)"
        cNombresColumnas(2) = "RFC"
        cTiposColumnas(2) = "CHAR(0)"
        cNombresColumnas(3) = "DIRECCION_FACTURA"
        cTiposColumnas(3) = "CHAR(0)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_TMP.CrearTabla(ConexionAccessTMP, "TEMP_FACTURACION", cNombresColumnas, "CLIENTE_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TEMP_FACTURACION", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' NUM_COLUMNAS 1 gives two columns, indices 0 and 1: CLIENTE_ID as the key and one DIRECCION
    ''' text.
    ''' </summary>
    Public Sub CrearTabla_TEMP_DIRECCION_ENVIO()
        Const NUM_COLUMNAS As Integer = 1
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "CLIENTE_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "DIRECCION"
        cTiposColumnas(1) = "CHAR(0)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_TMP.CrearTabla(ConexionAccessTMP, "TEMP_DIRECCION_ENVIO", cNombresColumnas, "CLIENTE_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TEMP_DIRECCION_ENVIO", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Two columns in DB_CTG.mdb. AGENTE_ID is generated, so InsertaTabla_REGISTRO_AGENTES sends
    ''' only NOMBRE.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_AGENTES()
        Const NUM_COLUMNAS As Integer = 1
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "AGENTE_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "NOMBRE"
        cTiposColumnas(1) = "CHAR(0)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_CTG.CrearTabla(ConexionAccessCTG, "REGISTRO_AGENTES", cNombresColumnas, "AGENTE_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_AGENTES", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fifteen columns, indices 0 to 14, keyed on the generated NUM. The id columns are INT, while
    ''' name, address and contact data are text. InsertaTabla_REGISTRO_CLIENTES sets only
    ''' CLIENTE_ID, NOMBRE and DIRECCION; the other columns are left unset by that insert.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_CLIENTES()
        Const NUM_COLUMNAS As Integer = 14
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "NUM"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "PARTY_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "CLIENTE_ID"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "PARTY_SITE_ID"
        cTiposColumnas(3) = "INT"
        cNombresColumnas(4) = "CUST_ACCT_ID"
        cTiposColumnas(4) = "INT"
        cNombresColumnas(5) = "PARTY_SITE_USO_ID"
        cTiposColumnas(5) = "INT"
        cNombresColumnas(6) = "CUST_SITE_USO_ID"
        cTiposColumnas(6) = "INT"
        cNombresColumnas(7) = "LOCATION_ID"
        cTiposColumnas(7) = "INT"
        cNombresColumnas(8) = "FACTURACION_ID"
        cTiposColumnas(8) = "INT"
        cNombresColumnas(9) = "ENVIO_ID"
        cTiposColumnas(9) = "INT"
        cNombresColumnas(10) = "NOMBRE"
        cTiposColumnas(10) = "CHAR(0)"
        cNombresColumnas(11) = "DIRECCION"
        cTiposColumnas(11) = "CHAR(0)"
        cNombresColumnas(12) = "TELEFONO"
        cTiposColumnas(12) = "CHAR(50)"
        cNombresColumnas(13) = "CELULAR"
        cTiposColumnas(13) = "CHAR(50)"
        cNombresColumnas(14) = "EMAIL"
        cTiposColumnas(14) = "CHAR(50)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_CTG.CrearTabla(ConexionAccessCTG, "REGISTRO_CLIENTES", cNombresColumnas, "NUM", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CLIENTES", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fifteen columns in DB_CTG.mdb, keyed on the generated NUM. Neither ValidaTablas nor
    ''' CrearTablas calls this method, so the table exists only once this method is called directly.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_DIRECCIONES()
        Const NUM_COLUMNAS As Integer = 14
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String


        cNombresColumnas(0) = "NUM"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "CLIENTE_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "CUST_ACCT_ID"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "LOCATION_ID"
        cTiposColumnas(3) = "INT"
        cNombresColumnas(4) = "TIPO_USO"
        cTiposColumnas(4) = "CHAR(20)"
        cNombresColumnas(5) = "NOMBRE_RAZON_SOCIAL"
        cTiposColumnas(5) = "CHAR(100)"
        cNombresColumnas(6) = "RFC"
        cTiposColumnas(6) = "CHAR(25)"
        cNombresColumnas(7) = "CALLE"
        cTiposColumnas(7) = "CHAR(100)"
        cNombresColumnas(8) = "NUM_EXT"
        cTiposColumnas(8) = "CHAR(8)"
        cNombresColumnas(9) = "NUM_INT"
        cTiposColumnas(9) = "CHAR(8)"
        cNombresColumnas(10) = "CIUDAD"
        cTiposColumnas(10) = "CHAR(0)"
        cNombresColumnas(11) = "CODIGO_POSTAL"
        cTiposColumnas(11) = "CHAR(10)"
        cNombresColumnas(12) = "ESTADO"
        cTiposColumnas(12) = "CHAR(100)"
        cNombresColumnas(13) = "MUNICIPIO"
        cTiposColumnas(13) = "CHAR(100)"
        cNombresColumnas(14) = "COLONIA"
        cTiposColumnas(14) = "CHAR(100)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_CTG.CrearTabla(ConexionAccessCTG, "REGISTRO_DIRECCIONES", cNombresColumnas, "NUM", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_DIRECCIONES", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Order header in DB_PDV.mdb. ORDEN_ID is generated and read back by
    ''' InsertaTabla_REGISTRO_ORDENES. REGISTRO_VENTA, REGISTRO_TICKETS, AUTORIZACIONES_TARJETA and
    ''' DEVOLUCIONES_CONTROL each carry an ORDEN_ID column holding such a value.
    ''' </summary>
    Public Sub CreaTabla_REGISTRO_ORDENES()
        Const NUM_COLUMNAS As Integer = 10
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "ORDEN_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "TIENDA_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "CAJA_ID"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "USUARIO"
        cTiposColumnas(3) = "INT"
        cNombresColumnas(4) = "CLAVE_CLIENTE"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "ORDEN_ESTATUS"
        cTiposColumnas(5) = "INT"
        cNombresColumnas(6) = "FECHA_REGISTRO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "HORA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "FECHA_MODIFICADO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "HORA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "ENABLE"
        cTiposColumnas(10) = "INT"


        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_ORDENES", cNombresColumnas, "ORDEN_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_ORDENES", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Twenty-three columns, indices 0 to 22. Quantity, prices, discounts and tax are all stored as
    ''' text, so any arithmetic on them needs a conversion after reading. The discount percentages
    ''' are CHAR(10) here but CHAR(3) in PRODUCTOS_DETALLE and REGISTRO_DEVOLUCION.
    ''' </summary>
    Public Sub CreaTabla_REGISTRO_VENTA()
        Const NUM_COLUMNAS As Integer = 22
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "NUM"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "ORDEN_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "PRODUCTO_ID"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "ARTICULO_ID"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "CODIGO_BARRA"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "NOMBRE_COMERCIAL"
        cTiposColumnas(5) = "CHAR(100)"
        cNombresColumnas(6) = "MARCA_COMERCIAL"
        cTiposColumnas(6) = "CHAR(100)"
        cNombresColumnas(7) = "DESCRIPCION"
        cTiposColumnas(7) = "CHAR(250)"
        cNombresColumnas(8) = "CANTIDAD"
        cTiposColumnas(8) = "CHAR(50)"
        cNombresColumnas(9) = "UNIDAD"
        cTiposColumnas(9) = "CHAR(20)"
        cNombresColumnas(10) = "PRECIO_NORMAL"
        cTiposColumnas(10) = "CHAR(50)"
        cNombresColumnas(11) = "DESCUENTO_PORCIENTO1"
        cTiposColumnas(11) = "CHAR(10)"
        cNombresColumnas(12) = "DESCUENTO_PORCIENTO2"
        cTiposColumnas(12) = "CHAR(10)"
        cNombresColumnas(13) = "OTROS_DESCUENTOS"
        cTiposColumnas(13) = "CHAR(250)"
        cNombresColumnas(14) = "REGLA_ID"
        cTiposColumnas(14) = "INT"
        cNombresColumnas(15) = "PRECIO_FINAL_NETO"
        cTiposColumnas(15) = "CHAR(50)"
        cNombresColumnas(16) = "PRECIO_FINAL"
        cTiposColumnas(16) = "CHAR(50)"
        cNombresColumnas(17) = "IMPUESTO"
        cTiposColumnas(17) = "CHAR(50)"
        cNombresColumnas(18) = "FECHA_REGISTRO"
        cTiposColumnas(18) = "CHAR(10)"
        cNombresColumnas(19) = "HORA_REGISTRO"
        cTiposColumnas(19) = "CHAR(10)"
        cNombresColumnas(20) = "FECHA_MODIFICADO"
        cTiposColumnas(20) = "CHAR(10)"
        cNombresColumnas(21) = "HORA_MODIFICADO"
        cTiposColumnas(21) = "CHAR(10)"
        cNombresColumnas(22) = "ENABLE"
        cTiposColumnas(22) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        ' NUM, the generated line number, is the key. EditaEnable_REGISTRO_VENTA does not address
        ' lines by NUM; it selects them with a condition written by the caller.
        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_VENTA", cNombresColumnas, "NUM", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_VENTA", MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    ''' TICKET_ID is generated and read back by InsertaTabla_REGISTRO_TICKETS. RegistraCierreVenta
    ''' matches that value against REGISTRO_PAGOS.TICKED_ID, and InsertaTabla_CORTE_TICKET stores
    ''' it.
    ''' </summary>
    Public Sub CreaTabla_REGISTRO_TICKETS()
        Const NUM_COLUMNAS As Integer = 7
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "TICKET_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "ORDEN_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "USUARIO"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "FECHA_REGISTRO"
        cTiposColumnas(3) = "CHAR(10)"
        cNombresColumnas(4) = "HORA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "FECHA_MODIFICADO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "HORA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "ENABLE"
        cTiposColumnas(7) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_TICKETS", cNombresColumnas, "TICKET_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_TICKETS", MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    ''' The link column is spelled TICKED_ID, and every use in this module spells it the same way:
    ''' the creator, InsertaTabla_REGISTRO_PAGOS and the condition in RegistraCierreVenta. Renaming
    ''' it in one place breaks the others.
    ''' </summary>
    Public Sub CreaTabla_REGISTRO_PAGOS()
        Const NUM_COLUMNAS As Integer = 10
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "TICKED_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "FORMA_PAGO"
        cTiposColumnas(1) = "CHAR(250)"
        cNombresColumnas(2) = "MONEDA_HOME"
        cTiposColumnas(2) = "CHAR(100)"
        cNombresColumnas(3) = "MONEDA_CLIENTE"
        cTiposColumnas(3) = "CHAR(100)"
        cNombresColumnas(4) = "TIPO_CAMBIO"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "IMPORTE"
        cTiposColumnas(5) = "CHAR(50)"
        cNombresColumnas(6) = "FECHA_REGISTRO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "HORA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "FECHA_MODIFICADO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "HORA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "ENABLE"
        cTiposColumnas(10) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        ' TICKED_ID is not named as the key, and RegistraCierreVenta updates every row that
        ' matches it. One ticket can therefore hold several payment rows, for example one per
        ' FORMA_PAGO.
        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_PAGOS", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_PAGOS", MsgBoxStyle.Critical)
            End If

        End If
    End Sub

    ''' <summary>
    ''' One row per inventory capture in DB_CTG.mdb, keyed on the generated PRODUCTO_ID. The counts
    ''' CAPTURADOS, VENTAS and DIFERENCIAS are stored as CHAR(50) text.
    ''' </summary>
    Public Sub CrearTabla_PRODUCTOS_CONTROL()
        Const NUM_COLUMNAS As Integer = 9
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "PRODUCTO_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "DESCRIPCION"
        cTiposColumnas(1) = "CHAR(250)"
        cNombresColumnas(2) = "CAPTURADOS"
        cTiposColumnas(2) = "CHAR(50)"
        cNombresColumnas(3) = "VENTAS"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "DIFERENCIAS"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "FECHA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "HORA_REGISTRO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "FECHA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "HORA_MODIFICADO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "ENABLE"
        cTiposColumnas(9) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_CTG.CrearTabla(ConexionAccessCTG, "PRODUCTOS_CONTROL", cNombresColumnas, "PRODUCTO_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PRODUCTOS_CONTROL", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Detail lines for a capture. PRODUCTO_ID is a plain INT that matches
    ''' PRODUCTOS_CONTROL.PRODUCTO_ID, and no key column is named, so several lines share one
    ''' PRODUCTO_ID. The discount percentages are CHAR(3) text.
    ''' </summary>
    Public Sub CrearTabla_PRODUCTOS_DETALLE()
        Const NUM_COLUMNAS As Integer = 15
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "PRODUCTO_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "ARTICULO_ID"
        cTiposColumnas(1) = "CHAR(50)"
        cNombresColumnas(2) = "CODIGO_BARRA"
        cTiposColumnas(2) = "CHAR(50)"
        cNombresColumnas(3) = "DESCRIPCION"
        cTiposColumnas(3) = "CHAR(250)"
        cNombresColumnas(4) = "PRECIO"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "DESCUENTO_PORCIENTO1"
        cTiposColumnas(5) = "CHAR(3)"
        cNombresColumnas(6) = "DESCUENTO_PORCIENTO2"
        cTiposColumnas(6) = "CHAR(3)"
        cNombresColumnas(7) = "OTROS_DESCUENTOS"
        cTiposColumnas(7) = "CHAR(250)"
        cNombresColumnas(8) = "REGLA_ID"
        cTiposColumnas(8) = "INT"
        cNombresColumnas(9) = "MONEDA_HOME"
        cTiposColumnas(9) = "CHAR(100)"
        cNombresColumnas(10) = "COSTO"
        cTiposColumnas(10) = "CHAR(50)"
        cNombresColumnas(11) = "FECHA_REGISTRO"
        cTiposColumnas(11) = "CHAR(10)"
        cNombresColumnas(12) = "HORA_REGISTRO"
        cTiposColumnas(12) = "CHAR(10)"
        cNombresColumnas(13) = "FECHA_MODIFICADO"
        cTiposColumnas(13) = "CHAR(10)"
        cNombresColumnas(14) = "HORA_MODIFICADO"
        cTiposColumnas(14) = "CHAR(10)"
        cNombresColumnas(15) = "ENABLE"
        cTiposColumnas(15) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_CTG.CrearTabla(ConexionAccessCTG, "PRODUCTOS_DETALLE", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PRODUCTOS_DETALLE", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Line-by-line working rows in DB_TMP.mdb. NUM is generated and is the handle that
    ''' EditaTabla_PREORDEN_TEMP, EditaCantidad_PREORDEN_TEMP and EliminaRegistro_PREORDEN_TEMP use
    ''' to address one line. There are no stamp or ENABLE columns.
    ''' </summary>
    Public Sub CrearTabla_PREORDEN_TEMP()
        Const NUM_COLUMNAS As Integer = 10
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "NUM"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "PRODUCTO_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "ARTICULO_ID"
        cTiposColumnas(2) = "CHAR(50)"
        cNombresColumnas(3) = "CODIGO_BARRA"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "LOCALIZADOR"
        cTiposColumnas(4) = "CHAR(5)"
        cNombresColumnas(5) = "CANTIDAD"
        cTiposColumnas(5) = "CHAR(50)"
        cNombresColumnas(6) = "DESCRIPCION"
        cTiposColumnas(6) = "CHAR(250)"
        cNombresColumnas(7) = "UNIDAD"
        cTiposColumnas(7) = "CHAR(50)"
        cNombresColumnas(8) = "PRECIO_NORMAL"
        cTiposColumnas(8) = "CHAR(50)"
        cNombresColumnas(9) = "PRECIO_FINAL"
        cTiposColumnas(9) = "CHAR(50)"
        cNombresColumnas(10) = "IMPORTE"
        cTiposColumnas(10) = "CHAR(50)"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_TMP.CrearTabla(ConexionAccessTMP, "PREORDEN_TEMP", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PREORDEN_TEMP", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Authorization rows in DB_PDV.mdb, tied to an order by ORDEN_ID. No key column is named, so
    ''' several rows can carry the same ORDEN_ID, each with its own FORMA_PAGO, AUTORIZACION text
    ''' and MONTO.
    ''' </summary>
    Public Sub CrearTabla_AUTORIZACIONES_TARJETA()
        Const NUM_COLUMNAS As Integer = 8
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "ORDEN_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "FORMA_PAGO"
        cTiposColumnas(1) = "CHAR(50)"
        cNombresColumnas(2) = "AUTORIZACION"
        cTiposColumnas(2) = "CHAR(250)"
        cNombresColumnas(3) = "MONTO"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "FECHA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "HORA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "FECHA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "HORA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "ENABLE"
        cTiposColumnas(8) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "AUTORIZACIONES_TARJETA", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla AUTORIZACIONES_TARJETA", MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    ''' CAJA_ID is a caller-supplied INT and the key column. EditaTabla_REGISTRO_CAJAS updates
    ''' MONTO_CAJA and ENABLE of the rows with that id.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_CAJAS()
        Const NUM_COLUMNAS As Integer = 8
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "CAJA_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "TIENDA_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "DESCRIPCION"
        cTiposColumnas(2) = "CHAR(250)"
        cNombresColumnas(3) = "MONTO_CAJA"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "FECHA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "HORA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "FECHA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "HORA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "ENABLE"
        cTiposColumnas(8) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_CAJAS", cNombresColumnas, "CAJA_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CAJAS", MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Links cuts to tickets with the generated NUM as key. CORTE_ID is an INT, but TICKET_ID is
    ''' CHAR(250) text, so InsertaTabla_CORTE_TICKET stores the ticket number as its decimal string.
    ''' </summary>
    Public Sub CrearTabla_CORTE_TICKET()
        Const NUM_COLUMNAS As Integer = 7
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "NUM"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "CORTE_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "TICKET_ID"
        cTiposColumnas(2) = "CHAR(250)"
        cNombresColumnas(3) = "FECHA_REGISTRO"
        cTiposColumnas(3) = "CHAR(10)"
        cNombresColumnas(4) = "HORA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "FECHA_MODIFICADO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "HORA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "ENABLE"
        cTiposColumnas(7) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "CORTE_TICKET", cNombresColumnas, "NUM", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla CORTE_TICKET", MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Fourteen columns, indices 0 to 13, keyed on the generated CORTE_ID. There is no separate cut
    ''' date, so InsertaTabla_REGISTRO_CORTES finds the new row again through FECHA_REGISTRO and
    ''' HORA_REGISTRO.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_CORTES()
        Const NUM_COLUMNAS As Integer = 13
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String


        cNombresColumnas(0) = "CORTE_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"

        cNombresColumnas(1) = "TIENDA_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "CAJA_ID"
        cTiposColumnas(2) = "INT"

        cNombresColumnas(3) = "MONTO_CAJA"
        cTiposColumnas(3) = "CHAR(50)"

        cNombresColumnas(4) = "VENTA"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "EFECTIVO"
        cTiposColumnas(5) = "CHAR(50)"
        cNombresColumnas(6) = "TARJETA"
        cTiposColumnas(6) = "CHAR(50)"
        cNombresColumnas(7) = "DOCUMENTOS"
        cTiposColumnas(7) = "CHAR(50)"

        cNombresColumnas(8) = "USUARIO"
        cTiposColumnas(8) = "INT"

        cNombresColumnas(9) = "FECHA_REGISTRO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "HORA_REGISTRO"
        cTiposColumnas(10) = "CHAR(10)"
        cNombresColumnas(11) = "FECHA_MODIFICADO"
        cTiposColumnas(11) = "CHAR(10)"
        cNombresColumnas(12) = "HORA_MODIFICADO"
        cTiposColumnas(12) = "CHAR(10)"
        cNombresColumnas(13) = "ENABLE"
        cTiposColumnas(13) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_CORTES", cNombresColumnas, "CORTE_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CORTES", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Documents attached to a cut through CORTE_ID. FECHA_DOC and HORA_DOC are the document's own
    ''' date and time, kept as text next to the registration stamps. No key column is named.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_DOCUMENTOS()
        Const NUM_COLUMNAS As Integer = 11
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "CORTE_ID"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "DOCUMENTO"
        cTiposColumnas(1) = "CHAR(50)"
        cNombresColumnas(2) = "FOLIO_DOC"
        cTiposColumnas(2) = "CHAR(50)"
        cNombresColumnas(3) = "FECHA_DOC"
        cTiposColumnas(3) = "CHAR(10)"
        cNombresColumnas(4) = "HORA_DOC"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "DESCRIPCION"
        cTiposColumnas(5) = "CHAR(250)"
        cNombresColumnas(6) = "USUARIO"
        cTiposColumnas(6) = "INT"
        cNombresColumnas(7) = "FECHA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "HORA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "FECHA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "HORA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cNombresColumnas(11) = "ENABLE"
        cTiposColumnas(11) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_DOCUMENTOS", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_DOCUMENTOS", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Nine columns in DB_CTG.mdb. USUARIO is a plain INT, the same kind of number that the USUARIO
    ''' columns of the sales, cut and return tables hold. No key column is named.
    ''' </summary>
    Public Sub CrearTabla_REGISTRO_USUARIOS()
        Const NUM_COLUMNAS As Integer = 8
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "USUARIO"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "USUARIO_NAME"
        cTiposColumnas(1) = "CHAR(250)"
        cNombresColumnas(2) = "USUARIO_PASSWORD"
        cTiposColumnas(2) = "CHAR(250)"
        cNombresColumnas(3) = "DESCRIPCION"
        cTiposColumnas(3) = "CHAR(250)"
        cNombresColumnas(4) = "FECHA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "HORA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "FECHA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "HORA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "ENABLE"
        cTiposColumnas(8) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_CTG.CrearTabla(ConexionAccessCTG, "REGISTRO_USUARIOS", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_USUARIOS", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' One row for each pair of user and permission, linked by USUARIO, with PERMISO_ID and its
    ''' description. No key column is named, so a user can hold many permission rows.
    ''' </summary>
    Public Sub CrearTabla_USUARIOS_PERMISOS()
        Const NUM_COLUMNAS As Integer = 7
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "USUARIO"
        cTiposColumnas(0) = "INT"
        cNombresColumnas(1) = "PERMISO_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "PERMISO_DESCRIPCION"
        cTiposColumnas(2) = "CHAR(250)"
        cNombresColumnas(3) = "FECHA_REGISTRO"
        cTiposColumnas(3) = "CHAR(10)"
        cNombresColumnas(4) = "HORA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "FECHA_MODIFICADO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "HORA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "ENABLE"
        cTiposColumnas(7) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_CTG.CrearTabla(ConexionAccessCTG, "USUARIOS_PERMISOS", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla USUARIOS_PERMISOS", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends one row to TIPO_MOVIMIENTO in DB_PDV.mdb, with the registration and modification
    ''' stamps both set to now. No method in this module creates that table, so it has to exist in
    ''' the file already.
    ''' </summary>
    Public Function InsertaTabla_TIPO_MOVIMIENTO(ByVal MOVIMIENTO As String, ByVal TABLA As String, ByVal CAMPO_CLAVE As String, ByVal ENABLE As Integer) As Boolean
        ' cNumColumns 7 gives eight slots, indices 0 to 7, and all of them are filled below.
        ' Inserts need no AUTOINCREMENT type, since generated columns are not sent.
        Const cNumColumns = 7
        Dim cNomColum(cNumColumns) As String
        ' FechaSistema() supplies the date text. The same value goes to FECHA_REGISTRO and
        ' FECHA_MODIFICADO, so both stamps agree on insert.
        Dim cFecha As String = FechaSistema()
        ' TimeString gives the time as HH:mm:ss, e.g. "14:05:09", eight characters that fit
        ' CHAR(10). The Replace turns any dash into a colon.
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNomColum(0) = "MOVIMIENTO"
        cTiposColumnas(0) = "CHAR(100)"
        cDatosColumnas(0) = MOVIMIENTO
        cNomColum(1) = "TABLA"
        cTiposColumnas(1) = "CHAR(100)"
        cDatosColumnas(1) = TABLA
        cNomColum(2) = "CAMPO_CLAVE"
        cTiposColumnas(2) = "CHAR(100)"
        cDatosColumnas(2) = CAMPO_CLAVE
        cNomColum(3) = "FECHA_REGISTRO"
        cTiposColumnas(3) = "CHAR(10)"
        cDatosColumnas(3) = cFecha
        cNomColum(4) = "HORA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = cHoraMinuto
        cNomColum(5) = "FECHA_MODIFICADO"
        cTiposColumnas(5) = "CHAR(10)"
        cDatosColumnas(5) = cFecha
        cNomColum(6) = "HORA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cDatosColumnas(6) = cHoraMinuto
        cNomColum(7) = "ENABLE"
        cTiposColumnas(7) = "INT"
        ' The Integer ENABLE is stored in the string array as its decimal text, e.g. 1 becomes
        ' "1".
        cDatosColumnas(7) = ENABLE

        ' InsertInTabla receives names, types and values as three parallel arrays in which index i
        ' of each describes the same column. The three arrays must keep the same order and the
        ' same length.
        If AC_PDV.InsertInTabla(ConexionAccessPDV, "TIPO_MOVIMIENTO", cNomColum, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al Insertar la tabla TIPO_MOVIMIENTO", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function


    'Devoluciones
    Public Sub CreaTabla_DEVOLUCIONES_CONTROL()
        ' Header row of a return, keyed on the generated DEVOLUCION_ID. It links to the store,
        ' ticket and order, keeps its own copy of the customer data, and points to
        ' TIPOS_DEVOLUCION through TIPO_DEVOLUCION_ID.
        Const NUM_COLUMNAS As Integer = 19
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "DEVOLUCION_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "TIENDA_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "TICKET_ID"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "ORDEN_ID"
        cTiposColumnas(3) = "INT"
        cNombresColumnas(4) = "USUARIO"
        cTiposColumnas(4) = "INT"
        cNombresColumnas(5) = "CLAVE_CLIENTE"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "RAZON_SOCIAL"
        cTiposColumnas(6) = "CHAR(250)"
        cNombresColumnas(7) = "RFC"
        cTiposColumnas(7) = "CHAR(50)"
        cNombresColumnas(8) = "NOMBRE"
        cTiposColumnas(8) = "CHAR(250)"
        cNombresColumnas(9) = "DOMICILIO"
        cTiposColumnas(9) = "CHAR(250)"
        cNombresColumnas(10) = "TEL"
        cTiposColumnas(10) = "CHAR(50)"
        cNombresColumnas(11) = "MOVIL"
        cTiposColumnas(11) = "CHAR(50)"
        cNombresColumnas(12) = "EMAIL"
        cTiposColumnas(12) = "CHAR(250)"
        cNombresColumnas(13) = "CUR"
        cTiposColumnas(13) = "CHAR(250)"
        cNombresColumnas(14) = "TIPO_DEVOLUCION_ID"
        cTiposColumnas(14) = "INT"
        cNombresColumnas(15) = "FECHA_REGISTRO"
        cTiposColumnas(15) = "CHAR(10)"
        cNombresColumnas(16) = "HORA_REGISTRO"
        cTiposColumnas(16) = "CHAR(10)"
        cNombresColumnas(17) = "FECHA_MODIFICADO"
        cTiposColumnas(17) = "CHAR(10)"
        cNombresColumnas(18) = "HORA_MODIFICADO"
        cTiposColumnas(18) = "CHAR(10)"
        cNombresColumnas(19) = "ENABLE"
        cTiposColumnas(19) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "DEVOLUCIONES_CONTROL", cNombresColumnas, "DEVOLUCION_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla DEVOLUCIONES_CONTROL", MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Line rows of a return, grouped by DEVOLUCION_ID, with the same product and price columns as
    ''' REGISTRO_VENTA plus NUM_ORDEN. Twenty-four columns, indices 0 to 23; NUM is generated, but
    ''' no key column is named.
    ''' </summary>
    Public Sub CreaTabla_REGISTRO_DEVOLUCION()
        Const NUM_COLUMNAS As Integer = 23
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "NUM"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "DEVOLUCION_ID"
        cTiposColumnas(1) = "INT"
        cNombresColumnas(2) = "NUM_ORDEN"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "PRODUCTO_ID"
        cTiposColumnas(3) = "INT"
        cNombresColumnas(4) = "ARTICULO_ID"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "CODIGO_BARRA"
        cTiposColumnas(5) = "CHAR(50)"
        cNombresColumnas(6) = "NOMBRE_COMERCIAL"
        cTiposColumnas(6) = "CHAR(100)"
        cNombresColumnas(7) = "MARCA_COMERCIAL"
        cTiposColumnas(7) = "CHAR(100)"
        cNombresColumnas(8) = "DESCRIPCION"
        cTiposColumnas(8) = "CHAR(250)"
        cNombresColumnas(9) = "CANTIDAD"
        cTiposColumnas(9) = "CHAR(50)"
        cNombresColumnas(10) = "UNIDAD"
        cTiposColumnas(10) = "CHAR(20)"
        cNombresColumnas(11) = "PRECIO_NORMAL"
        cTiposColumnas(11) = "CHAR(50)"
        cNombresColumnas(12) = "DESCUENTO_PORCIENTO1"
        cTiposColumnas(12) = "CHAR(3)"
        cNombresColumnas(13) = "DESCUENTO_PORCIENTO2"
        cTiposColumnas(13) = "CHAR(3)"
        cNombresColumnas(14) = "OTROS_DESCUENTOS"
        cTiposColumnas(14) = "CHAR(250)"
        cNombresColumnas(15) = "REGLA_ID"
        cTiposColumnas(15) = "INT"
        cNombresColumnas(16) = "PRECIO_FINAL_NETO"
        cTiposColumnas(16) = "CHAR(50)"
        cNombresColumnas(17) = "PRECIO_FINAL"
        cTiposColumnas(17) = "CHAR(50)"
        cNombresColumnas(18) = "IMPUESTO"
        cTiposColumnas(18) = "CHAR(50)"
        cNombresColumnas(19) = "FECHA_REGISTRO"
        cTiposColumnas(19) = "CHAR(10)"
        cNombresColumnas(20) = "HORA_REGISTRO"
        cTiposColumnas(20) = "CHAR(10)"
        cNombresColumnas(21) = "FECHA_MODIFICADO"
        cTiposColumnas(21) = "CHAR(10)"
        cNombresColumnas(22) = "HORA_MODIFICADO"
        cTiposColumnas(22) = "CHAR(10)"
        cNombresColumnas(23) = "ENABLE"
        cTiposColumnas(23) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "REGISTRO_DEVOLUCION", cNombresColumnas, "", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_DEVOLUCION", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keyed on the generated TIPO_DEVOLUCION_ID and pointing to a motive through MOTIVO_ID.
    ''' EditaEnable_TIPOS_DEVOLUCION changes ENABLE on rows selected by a caller-written condition.
    ''' </summary>
    Public Sub CreaTabla_TIPOS_DEVOLUCION()
        Const NUM_COLUMNAS As Integer = 11
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "TIPO_DEVOLUCION_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "TIPO"
        cTiposColumnas(1) = "CHAR(100)"
        cNombresColumnas(2) = "MONTO"
        cTiposColumnas(2) = "CHAR(50)"
        cNombresColumnas(3) = "DESCRIPCION"
        cTiposColumnas(3) = "CHAR(250)"
        cNombresColumnas(4) = "MOTIVO_ID"
        cTiposColumnas(4) = "INT"
        cNombresColumnas(5) = "USUARIO"
        cTiposColumnas(5) = "INT"
        cNombresColumnas(6) = "CLAVE_CLIENTE"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "FECHA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "HORA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "FECHA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "HORA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cNombresColumnas(11) = "ENABLE"
        cTiposColumnas(11) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "TIPOS_DEVOLUCION", cNombresColumnas, "TIPO_DEVOLUCION_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TIPOS_DEVOLUCION", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Balance rows keyed on the generated SALDO_ELECTRONICO_ID, with CLAVE_SALDO and MONTO stored
    ''' as text. ESTATUS is a column separate from ENABLE, so the two can be set independently.
    ''' </summary>
    Public Sub CreaTabla_SALDO_ELECTRONICO()
        Const NUM_COLUMNAS As Integer = 12
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "SALDO_ELECTRONICO_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "CLAVE_SALDO"
        cTiposColumnas(1) = "CHAR(50)"
        cNombresColumnas(2) = "TIENDA_ID"
        cTiposColumnas(2) = "INT"
        cNombresColumnas(3) = "MONTO"
        cTiposColumnas(3) = "CHAR(50)"
        cNombresColumnas(4) = "MOTIVO"
        cTiposColumnas(4) = "CHAR(50)"
        cNombresColumnas(5) = "USUARIO"
        cTiposColumnas(5) = "INT"
        cNombresColumnas(6) = "CLAVE_CLIENTE"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "FECHA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "HORA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cNombresColumnas(9) = "FECHA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cNombresColumnas(10) = "HORA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cNombresColumnas(11) = "ESTATUS"
        cTiposColumnas(11) = "INT"
        cNombresColumnas(12) = "ENABLE"
        cTiposColumnas(12) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "SALDO_ELECTRONICO", cNombresColumnas, "SALDO_ELECTRONICO_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla SALDO_ELECTRONICO", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    Public Sub CreaTabla_MOTIVO_DEVOLUCION()
        ' Written as 08, which VB reads as decimal 8. That gives nine columns, indices 0 to 8.
        Const NUM_COLUMNAS As Integer = 08
        Dim cNombresColumnas(NUM_COLUMNAS) As String
        Dim cTiposColumnas(NUM_COLUMNAS) As String

        cNombresColumnas(0) = "MOTIVO_DEVOLUCION_ID"
        cTiposColumnas(0) = "AUTOINCREMENT"
        cNombresColumnas(1) = "MOTIVO"
        cTiposColumnas(1) = "CHAR(100)"
        cNombresColumnas(2) = "DESCRIPCION"
        cTiposColumnas(2) = "CHAR(250)"
        cNombresColumnas(3) = "USUARIO"
        cTiposColumnas(3) = "INT"
        cNombresColumnas(4) = "FECHA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cNombresColumnas(5) = "HORA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cNombresColumnas(6) = "FECHA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cNombresColumnas(7) = "HORA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cNombresColumnas(8) = "ENABLE"
        cTiposColumnas(8) = "INT"

        For i = 0 To cNombresColumnas.Count - 1
            cNombresColumnas(i) &= " " & cTiposColumnas(i)
        Next

        ' MOTIVO_DEVOLUCION_ID is generated and is the value that TIPOS_DEVOLUCION.MOTIVO_ID
        ' holds.
        If Not AC_PDV.CrearTabla(ConexionAccessPDV, "MOTIVO_DEVOLUCION", cNombresColumnas, "MOTIVO_DEVOLUCION_ID", 0) Then
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TIPOS_DEVOLUCION", MsgBoxStyle.Critical)
            End If
        End If
    End Sub


#End Region

#Region "Tablas de Delete"
    ''' <summary>
    ''' Passes on BorrarTabla's result for PREORDEN_TEMP in DB_TMP.mdb. Without an As clause the
    ''' function's type is Object, so callers receive a boxed Boolean. Nothing is shown on failure.
    ''' </summary>
    Public Function BorrarTabla_PREORDEN_TEMP()
        If AC_TMP.BorrarTabla(ConexionAccessTMP, "PREORDEN_TEMP", 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' TEMP_CLIENTE, TEMP_FACTURACION and TEMP_DIRECCION_ENVIO follow the same pattern, each on its
    ''' own DB_TMP.mdb table.
    ''' </summary>
    Public Function BorrarTabla_TEMP_CLIENTE()
        If AC_TMP.BorrarTabla(ConexionAccessTMP, "TEMP_CLIENTE", 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function BorrarTabla_TEMP_FACTURACION()
        If AC_TMP.BorrarTabla(ConexionAccessTMP, "TEMP_FACTURACION", 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function BorrarTabla_TEMP_DIRECCION_ENVIO()
        If AC_TMP.BorrarTabla(ConexionAccessTMP, "TEMP_DIRECCION_ENVIO", 0) Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Tablas de Insert"
    ''' <summary>
    ''' Writes one REGISTRO_CIERRES row. CIERRE_ID is generated, so the arrays start at TIENDA_ID,
    ''' and cNumColumns 11 covers the twelve columns from TIENDA_ID to ENABLE. FECHA_CIERRE arrives
    ''' as text and is sent with the DATE type.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_CIERRES(ByVal TIENDA_ID As Integer, ByVal VENTA As String, ByVal EFECTIVO As String, ByVal TARJETA As String, ByVal DOCUMENTOS As String, ByVal USUARIO As Integer, ByVal FECHA_CIERRE As String, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 11
        Dim cNameColumnas(cNumColumns) As String
        ' Date.Today converted to String follows the machine's short date format, while most
        ' inserts here use FechaSistema(). Both the registration date and the modification date
        ' get this value.
        Dim cFecha As String = Date.Today
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "TIENDA_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = TIENDA_ID
        cNameColumnas(1) = "VENTA"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = VENTA
        cNameColumnas(2) = "EFECTIVO"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = EFECTIVO
        cNameColumnas(3) = "TARJETA"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = TARJETA
        cNameColumnas(4) = "DOCUMENTOS"
        cTiposColumnas(4) = "CHAR(50)"
        cDatosColumnas(4) = DOCUMENTOS
        cNameColumnas(5) = "USUARIO"
        cTiposColumnas(5) = "INT"
        cDatosColumnas(5) = USUARIO
        cNameColumnas(6) = "FECHA_CIERRE"
        cTiposColumnas(6) = "DATE"
        cDatosColumnas(6) = FECHA_CIERRE
        cNameColumnas(7) = "FECHA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cFecha
        cNameColumnas(8) = "HORA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cDatosColumnas(8) = cHoraMinuto
        cNameColumnas(9) = "FECHA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cDatosColumnas(9) = cFecha
        cNameColumnas(10) = "HORA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cDatosColumnas(10) = cHoraMinuto
        cNameColumnas(11) = "ENABLE"
        cTiposColumnas(11) = "INT"
        cDatosColumnas(11) = ENABLE


        ' Returns only True or False. A caller that needs the new CIERRE_ID has to read
        ' REGISTRO_CIERRES.
        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_CIERRES", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CIERRES", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Marks every REGISTRO_PAGOS row whose TICKED_ID equals TICKET_ID, setting ENABLE to 3 and
    ''' stamping today's date and the current time. Without an As clause the result is an Object
    ''' holding True or False.
    ''' </summary>
    Public Function RegistraCierreVenta(ByVal TICKET_ID As Integer)
        'Si se cierra la venta se da por hecha por lo tanto es una compra, proceder a cambiar el estatus de la venta esto implica
        'cambio en tablas
        'REGISTRO_PAGOS
        Const cNumColumns = 2
        Dim cNameColumnas(cNumColumns) As String
        ' As in InsertaTabla_REGISTRO_CIERRES, the date text comes from Date.Today and so follows
        ' the machine's short date format.
        Dim cFecha As String = Date.Today
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "FECHA_MODIFICADO"
        cTiposColumnas(0) = "CHAR(10)"
        cDatosColumnas(0) = cFecha
        cNameColumnas(1) = "HORA_MODIFICADO"
        cTiposColumnas(1) = "CHAR(10)"
        cDatosColumnas(1) = cHoraMinuto
        cNameColumnas(2) = "ENABLE"
        cTiposColumnas(2) = "INT"
        ' ENABLE is set to the literal 3 on each matching row, whatever value it held before.
        cDatosColumnas(2) = 3

        ' The condition is built by concatenation, e.g. a TICKET_ID of 57 gives "TICKED_ID=57".
        ' Because TICKET_ID is an Integer, it adds only digits and a sign.
        If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_PAGOS", cNameColumnas, cTiposColumnas, cDatosColumnas, "TICKED_ID=" & TICKET_ID, 0) Then
            'venta se relaliza con exito
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_PAGOS", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    'Aperturas
    Public Function InsertaTabla_REGISTRO_APERTURAS(ByVal TIENDA_ID As Integer, ByVal VENTA As String, ByVal EFECTIVO As String, ByVal TARJETA As String, ByVal DOCUMENTOS As String, ByVal USUARIO As Integer, ByVal FECHA_APERTURA As String, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 11
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "TIENDA_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = TIENDA_ID
        cNameColumnas(1) = "VENTA"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = VENTA
        cNameColumnas(2) = "EFECTIVO"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = EFECTIVO
        cNameColumnas(3) = "TARJETA"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = TARJETA
        cNameColumnas(4) = "DOCUMENTOS"
        cTiposColumnas(4) = "CHAR(50)"
        cDatosColumnas(4) = DOCUMENTOS
        cNameColumnas(5) = "USUARIO"
        cTiposColumnas(5) = "INT"
        cDatosColumnas(5) = USUARIO
        cNameColumnas(6) = "FECHA_APERTURA"
        cTiposColumnas(6) = "DATE"
        cDatosColumnas(6) = FECHA_APERTURA
        cNameColumnas(7) = "FECHA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cFecha
        cNameColumnas(8) = "HORA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cDatosColumnas(8) = cHoraMinuto
        cNameColumnas(9) = "FECHA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cDatosColumnas(9) = cFecha
        cNameColumnas(10) = "HORA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cDatosColumnas(10) = cHoraMinuto
        cNameColumnas(11) = "ENABLE"
        cTiposColumnas(11) = "INT"
        cDatosColumnas(11) = ENABLE


        ' Only True or False comes back. EditaTabla_REGISTRO_APERTURAS later finds the enabled
        ' opening through DtApertura, not through this return value.
        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_APERTURAS", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_APERTURAS", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
#End Region

#Region "Tablas de Update"
    'Aperturas
    Public Function EditaTabla_REGISTRO_APERTURAS(ByVal FechaApertura As Date, ByVal ENABLE As Integer) As Boolean

        ' A bound of 0 still gives one slot, index 0, because VB array bounds are inclusive.
        Const cNumColumns = 0
        Dim cNameColumnas(cNumColumns) As String
        Dim DtAperturaTemp As DataTable
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTipoColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String


        cNameColumnas(0) = "ENABLE"
        cTipoColumnas(0) = "INT"
        cDatosColumnas(0) = ENABLE

        DtAperturaTemp = New DataTable
        ' Filters the shared DtApertura and stores the result in the shared DtAperturaFiltro. Code
        ' that reads DtAperturaFiltro afterwards sees these ENABLE=1 rows.
        DtAperturaFiltro = SelectDataTable(DtApertura, "ENABLE=1", "")


        ' With no ENABLE=1 row in DtApertura, False is returned. Only ENABLE is written here; the
        ' modification date and time keep their old values.
        If DtAperturaFiltro.Rows.Count = 0 Then
            Return False
        End If
        ' When several rows have ENABLE=1, only the first in DtApertura's order is updated, since
        ' no sort is given. For example, with APERTURA_IDs 4 and 7 both enabled and listed in that
        ' order, the condition is "APERTURA_ID=4".
        If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_APERTURAS", cNameColumnas, cTipoColumnas, cDatosColumnas, "APERTURA_ID=" & DtAperturaFiltro.Rows(0)("APERTURA_ID"), 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_APERTURAS", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Llave goes where other updates pass a condition such as "CAJA_ID=3", so it must be a whole
    ''' condition, e.g. "ORDEN_ID=12", not a bare value. Every REGISTRO_VENTA row it matches gets
    ''' the new ENABLE and a fresh modification stamp. Without an As clause the result is an Object.
    ''' </summary>
    Public Function EditaEnable_REGISTRO_VENTA(ByVal Llave As String, ByVal ENABLE As Integer)

        ' Three slots, indices 0 to 2: ENABLE followed by the modification date and time.
        Const cNumColumns = 2
        Dim cNameColumnas(cNumColumns) As String
        Dim cTipoColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "ENABLE"
        cTipoColumnas(0) = "INT"
        cDatosColumnas(0) = ENABLE

        cNameColumnas(1) = "FECHA_MODIFICADO"
        cTipoColumnas(1) = "CHAR(10)"
        cDatosColumnas(1) = FechaSistema()
        cNameColumnas(2) = "HORA_MODIFICADO"
        cTipoColumnas(2) = "CHAR(10)"
        cDatosColumnas(2) = Replace(TimeString, "-", ":")


        If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_VENTA", cNameColumnas, cTipoColumnas, cDatosColumnas, Llave, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_VENTA", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same scheme as EditaEnable_REGISTRO_VENTA, but on TIPOS_DEVOLUCION. A broad condition such
    ''' as "ENABLE=1" changes every matching row in one call.
    ''' </summary>
    Public Function EditaEnable_TIPOS_DEVOLUCION(ByVal Llave As String, ByVal ENABLE As Integer)

        Const cNumColumns = 2
        Dim cNameColumnas(cNumColumns) As String
        Dim cTipoColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "ENABLE"
        cTipoColumnas(0) = "INT"
        cDatosColumnas(0) = ENABLE

        cNameColumnas(1) = "FECHA_MODIFICADO"
        cTipoColumnas(1) = "CHAR(10)"
        cDatosColumnas(1) = FechaSistema()
        cNameColumnas(2) = "HORA_MODIFICADO"
        cTipoColumnas(2) = "CHAR(10)"
        cDatosColumnas(2) = Replace(TimeString, "-", ":")


        If AC_PDV.UpdateInTabla(ConexionAccessPDV, "TIPOS_DEVOLUCION", cNameColumnas, cTipoColumnas, cDatosColumnas, Llave, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TIPOS_DEVOLUCION", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function


#End Region

#Region "Captura de Inventario"
    ''' <summary>
    ''' Opens an inventory capture row and returns its generated PRODUCTO_ID, or 0 when the insert
    ''' fails. VENTAS starts at 0 and DIFERENCIAS at CAPTURADOS: for CAPTURADOS "10" the row holds
    ''' VENTAS "0" and DIFERENCIAS "10", so DIFERENCIAS equals CAPTURADOS minus VENTAS at the start.
    ''' </summary>
    Public Function InsertaTabla_PRODUCTOS_CONTROL(ByVal DESCRIPCION As String, ByVal CAPTURADOS As String)
        Const cNumColumns = 8
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "DESCRIPCION"
        cTiposColumnas(0) = "CHAR(250)"
        cDatosColumnas(0) = DESCRIPCION
        cNameColumnas(1) = "CAPTURADOS"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = CAPTURADOS
        cNameColumnas(2) = "VENTAS"
        cTiposColumnas(2) = "CHAR(50)"
        ' The Integer 0 goes into the string array as the text "0".
        cDatosColumnas(2) = 0
        cNameColumnas(3) = "DIFERENCIAS"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = CAPTURADOS
        cNameColumnas(4) = "FECHA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = cFecha
        cNameColumnas(5) = "HORA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cDatosColumnas(5) = cHoraMinuto
        cNameColumnas(6) = "FECHA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cDatosColumnas(6) = cFecha
        cNameColumnas(7) = "HORA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cHoraMinuto
        cNameColumnas(8) = "ENABLE"
        cTiposColumnas(8) = "INT"
        cDatosColumnas(8) = 1

        If AC_CTG.InsertInTabla(ConexionAccessCTG, "PRODUCTOS_CONTROL", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Dim DtPC As New DataTable 'PRODUCTOS_CONTROL
            ' The new id is found by reading the table back afterwards, because the insert itself
            ' returns only a Boolean.
            DtPC = AC_CTG.QueryExe(ConexionAccessCTG, "SELECT * FROM PRODUCTOS_CONTROL")
            ' With exactly one row, that row is the new one. Otherwise the rows are read again
            ' sorted by PRODUCTO_ID and the last, highest id is taken: ids 3, 8 and 9 give 9. This
            ' holds only if no other insert lands in this table between the two steps.
            If DtPC.Rows.Count = 1 Then
                Return DtPC.Rows(0)("PRODUCTO_ID")
            Else
                DtPC = AC_CTG.QueryExe(ConexionAccessCTG, "SELECT * FROM PRODUCTOS_CONTROL ORDER BY PRODUCTO_ID")
                Return DtPC.Rows(DtPC.Rows.Count - 1)("PRODUCTO_ID")
            End If
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PRODUCTOS_CONTROL", MsgBoxStyle.Critical)
            End If
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Writes the VENTAS and DIFERENCIAS text exactly as given, plus the modification stamp.
    ''' Nothing here recomputes DIFERENCIAS from CAPTURADOS, so keeping the relation set at insert
    ''' is up to the caller: CAPTURADOS 10 with VENTAS 3 pairs with DIFERENCIAS 7. LLAVE is a whole
    ''' condition, e.g. "PRODUCTO_ID=5".
    ''' </summary>
    Public Function EditaTabla_AfectaInventarioPorVenta_PRODUCTOS_CONTROL(ByVal LLAVE As String, ByVal VENTAS As String, ByVal DIFERENCIAS As String)
        Const cNumColumns = 3
        Dim cNameColumnas(cNumColumns) As String
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "VENTAS"
        cTiposColumnas(0) = "CHAR(50)"
        cDatosColumnas(0) = VENTAS
        cNameColumnas(1) = "DIFERENCIAS"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = DIFERENCIAS
        cNameColumnas(2) = "FECHA_MODIFICADO"
        cTiposColumnas(2) = "CHAR(10)"
        cDatosColumnas(2) = FechaSistema()
        cNameColumnas(3) = "HORA_MODIFICADO"
        cTiposColumnas(3) = "CHAR(10)"
        cDatosColumnas(3) = Replace(TimeString, "-", ":")

        If AC_CTG.UpdateInTabla(ConexionAccessCTG, "PRODUCTOS_CONTROL", cNameColumnas, cTiposColumnas, cDatosColumnas, LLAVE, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PRODUCTOS_CONTROL", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
#End Region

#Region "CatalogoProductos Detalle"
    ''' <summary>
    ''' Adds one detail line under PRODUCTO_ID, the id returned by InsertaTabla_PRODUCTOS_CONTROL,
    ''' with ENABLE fixed at 1 and both stamps set to now. The sixteen slots, indices 0 to 15, match
    ''' the table's columns in order. Without an As clause the result is an Object.
    ''' </summary>
    Public Function InsertaTabla_PRODUCTOS_DETALLE(ByVal PRODUCTO_ID As Integer, ByVal ARTICULO_ID As String, ByVal CODIGO_BARRA As String, ByVal DESCRIPCION As String, ByVal PRECIO As String, ByVal DESCUENTO_PORCIENTO1 As String, ByVal DESCUENTO_PORCIENTO2 As String, ByVal OTROS_DESCUENTOS As String, ByVal REGLA_ID As Integer, ByVal MONEDA_HOME As String, ByVal COSTO As String)
        Const cNumColumns = 15
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "PRODUCTO_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = PRODUCTO_ID
        cNameColumnas(1) = "ARTICULO_ID"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = ARTICULO_ID
        cNameColumnas(2) = "CODIGO_BARRA"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = CODIGO_BARRA
        cNameColumnas(3) = "DESCRIPCION"
        cTiposColumnas(3) = "CHAR(250)"
        cDatosColumnas(3) = DESCRIPCION
        cNameColumnas(4) = "PRECIO"
        cTiposColumnas(4) = "CHAR(50)"
        cDatosColumnas(4) = PRECIO
        cNameColumnas(5) = "DESCUENTO_PORCIENTO1"
        cTiposColumnas(5) = "CHAR(3)"
        cDatosColumnas(5) = DESCUENTO_PORCIENTO1
        cNameColumnas(6) = "DESCUENTO_PORCIENTO2"
        cTiposColumnas(6) = "CHAR(3)"
        cDatosColumnas(6) = DESCUENTO_PORCIENTO2
        cNameColumnas(7) = "OTROS_DESCUENTOS"
        cTiposColumnas(7) = "CHAR(250)"
        cDatosColumnas(7) = OTROS_DESCUENTOS
        cNameColumnas(8) = "REGLA_ID"
        cTiposColumnas(8) = "INT"
        cDatosColumnas(8) = REGLA_ID
        cNameColumnas(9) = "MONEDA_HOME"
        cTiposColumnas(9) = "CHAR(100)"
        cDatosColumnas(9) = MONEDA_HOME
        cNameColumnas(10) = "COSTO"
        cTiposColumnas(10) = "CHAR(50)"
        cDatosColumnas(10) = COSTO
        cNameColumnas(11) = "FECHA_REGISTRO"
        cTiposColumnas(11) = "CHAR(10)"
        cDatosColumnas(11) = cFecha
        cNameColumnas(12) = "HORA_REGISTRO"
        cTiposColumnas(12) = "CHAR(10)"
        cDatosColumnas(12) = cHoraMinuto
        cNameColumnas(13) = "FECHA_MODIFICADO"
        cTiposColumnas(13) = "CHAR(10)"
        cDatosColumnas(13) = cFecha
        cNameColumnas(14) = "HORA_MODIFICADO"
        cTiposColumnas(14) = "CHAR(10)"
        cDatosColumnas(14) = cHoraMinuto
        cNameColumnas(15) = "ENABLE"
        cTiposColumnas(15) = "INT"
        cDatosColumnas(15) = 1

        If AC_CTG.InsertInTabla(ConexionAccessCTG, "PRODUCTOS_DETALLE", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PRODUCTOS_DETALLE", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rewrites PRECIO, DESCUENTO_PORCIENTO1 and COSTO, plus the modification stamp, on every
    ''' PRODUCTOS_DETALLE row that the LLAVE condition matches. The discount goes into a CHAR(3)
    ''' column, which leaves room for three characters such as "100".
    ''' </summary>
    Public Function EditaTabla_PRODUCTOS_DETALLE(ByVal LLAVE As String, ByVal PRECIO As String, ByVal DESCUENTO_PORCIENTO1 As String, ByVal CAPTURADOS As String, ByVal COSTO As String)
        Const cNumColumns = 4
        Dim cNameColumnas(cNumColumns) As String
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "PRECIO"
        cTiposColumnas(0) = "CHAR(50)"
        cDatosColumnas(0) = PRECIO
        cNameColumnas(1) = "DESCUENTO_PORCIENTO1"
        cTiposColumnas(1) = "CHAR(3)"
        cDatosColumnas(1) = DESCUENTO_PORCIENTO1
        cNameColumnas(2) = "COSTO"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = COSTO
        cNameColumnas(3) = "FECHA_MODIFICADO"
        cTiposColumnas(3) = "CHAR(10)"
        cDatosColumnas(3) = FechaSistema()
        cNameColumnas(4) = "HORA_MODIFICADO"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = Replace(TimeString, "-", ":")

        If AC_CTG.UpdateInTabla(ConexionAccessCTG, "PRODUCTOS_DETALLE", cNameColumnas, cTiposColumnas, cDatosColumnas, LLAVE, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PRODUCTOS_DETALLE", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function

#End Region

#Region "Clientes"
    ''' <summary>
    ''' Inserts a presale header and returns its generated PREVENTA_ID, or 0 on failure, reading the
    ''' id back the same way as the other inserts that return an id. Unlike them, it opens the PDV
    ''' connection explicitly first and closes it on every path before returning.
    ''' </summary>
    Public Function InsertaTabla_PREVENTA_CONTROL(ByVal CLAVE As String, ByVal NOMBRE As String, ByVal TOTAL As String) As Integer
        Const cNumColumns = 2
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CLAVE"
        cTiposColumnas(0) = "CHAR(0)"
        cDatosColumnas(0) = CLAVE
        cNameColumnas(1) = "NOMBRE"
        cTiposColumnas(1) = "CHAR(0)"
        cDatosColumnas(1) = NOMBRE
        cNameColumnas(2) = "TOTAL"
        cTiposColumnas(2) = "CHAR(0)"
        cDatosColumnas(2) = TOTAL


        AC_PDV.AbrirConexion(ConexionAccessPDV)
        If AC_PDV.InsertInTabla(ConexionAccessPDV, "PREVENTA_CONTROL", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Dim DtPreventas As New DataTable
            DtPreventas = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM PREVENTA_CONTROL")

            ' With one row, that row's id is returned. Otherwise the highest PREVENTA_ID after
            ' sorting is taken, e.g. ids 1, 2 and 5 give 5. Each branch closes the connection
            ' before its Return; a new exit path has to do the same.
            If DtPreventas.Rows.Count = 1 Then
                AC_PDV.CerrarConexion()
                Return DtPreventas.Rows(0)("PREVENTA_ID")
            Else
                DtPreventas = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM PREVENTA_CONTROL ORDER BY PREVENTA_ID")
                AC_PDV.CerrarConexion()
                Return DtPreventas.Rows(DtPreventas.Rows.Count - 1)("PREVENTA_ID")
            End If
        Else
            AC_PDV.CerrarConexion()
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PREVENTA_CONTROL", MsgBoxStyle.Critical)
            End If
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Writes the four TEMP_CLIENTE columns in DB_TMP.mdb. CLIENTE_ID comes from the caller and is
    ''' the table's key column.
    ''' </summary>
    Public Function InsertaTabla_TEMP_CLIENTE(ByVal CLIENTE_ID As Integer, ByVal CLAVE As String, ByVal NOMBRE As String, ByVal DIRECCION As String) As Boolean
        Const cNumColumns = 3
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CLIENTE_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = CLIENTE_ID
        cNameColumnas(1) = "CLAVE_CLIENTE"
        cTiposColumnas(1) = "CHAR(0)"
        cDatosColumnas(1) = CLAVE
        cNameColumnas(2) = "NOMBRE"
        cTiposColumnas(2) = "CHAR(0)"
        cDatosColumnas(2) = NOMBRE
        cNameColumnas(3) = "DIRECCION"
        cTiposColumnas(3) = "CHAR(0)"
        cDatosColumnas(3) = DIRECCION

        If AC_TMP.InsertInTabla(ConexionAccessTMP, "TEMP_CLIENTE", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TEMP_CLIENTE", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Writes the four billing columns to TEMP_FACTURACION under the caller's CLIENTE_ID, the
    ''' table's key column.
    ''' </summary>
    Public Function InsertaTabla_TEMP_FACTURACION(ByVal CLIENTE_ID As Integer, ByVal RAZON_SOCIAL As String, ByVal RFC As String, ByVal DIRECCION_FACTURA As String) As Boolean
        Const cNumColumns = 3
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CLIENTE_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = CLIENTE_ID
        cNameColumnas(1) = "RAZON_SOCIAL"
        cTiposColumnas(1) = "CHAR(0)"
        cDatosColumnas(1) = RAZON_SOCIAL
        cNameColumnas(2) = "RFC"
        cTiposColumnas(2) = "CHAR(0)"
        cDatosColumnas(2) = RFC
        cNameColumnas(3) = "DIRECCION_FACTURA"
        cTiposColumnas(3) = "CHAR(0)"
        cDatosColumnas(3) = DIRECCION_FACTURA

        If AC_TMP.InsertInTabla(ConexionAccessTMP, "TEMP_FACTURACION", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TEMP_FACTURACION", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Two slots, indices 0 and 1: the caller's CLIENTE_ID and one address text.
    ''' </summary>
    Public Function InsertaTabla_TEMP_DIRECCION_ENVIO(ByVal CLIENTE_ID As Integer, ByVal DIRECCION As String) As Boolean
        Const cNumColumns = 1
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CLIENTE_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = CLIENTE_ID
        cNameColumnas(1) = "DIRECCION"
        cTiposColumnas(1) = "CHAR(0)"
        cDatosColumnas(1) = DIRECCION

        If AC_TMP.InsertInTabla(ConexionAccessTMP, "TEMP_DIRECCION_ENVIO", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla TEMP_DIRECCION_ENVIO", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds a row to REGISTRO_CLIENTES in DB_CTG.mdb. NUM is generated, and the remaining id, phone
    ''' and email columns are not set by this insert. The parameters arrive as NOMBRE, CLAVE,
    ''' DIRECCION, but the arrays are filled as key, name, address.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_CLIENTES(ByVal NOMBRE As String, ByVal CLAVE As String, ByVal DIRECCION As String) As Boolean
        Const cNumColumns = 2
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        ' The customer's key goes in CLIENTE_ID, the table's column for it.
        cNameColumnas(0) = "CLIENTE_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = CLAVE
        cNameColumnas(1) = "NOMBRE"
        cTiposColumnas(1) = "CHAR(0)"
        cDatosColumnas(1) = NOMBRE
        cNameColumnas(2) = "DIRECCION"
        cTiposColumnas(2) = "CHAR(0)"
        cDatosColumnas(2) = DIRECCION

        If AC_CTG.InsertInTabla(ConexionAccessCTG, "REGISTRO_CLIENTES", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CLIENTES", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' cNumColumns 0 gives a single slot, which holds NOMBRE; AGENTE_ID is generated by the table.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_AGENTES(ByVal NOMBRE As String) As Boolean
        Const cNumColumns = 0
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "NOMBRE"
        cTiposColumnas(0) = "CHAR(0)"
        cDatosColumnas(0) = NOMBRE

        If AC_CTG.InsertInTabla(ConexionAccessCTG, "REGISTRO_AGENTES", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_AGENTES", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function

#End Region

#Region "Caja y Corte"
    ''' <summary>
    ''' Stores MONTO in MONTO_CAJA under a caller-chosen CAJA_ID. EditaTabla_REGISTRO_CAJAS later
    ''' updates every row with that id, so one CAJA_ID per register keeps its updates to a single
    ''' row.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_CAJAS(ByVal CAJA_ID As Integer, ByVal TIENDA_ID As Integer, ByVal DESCRIPCION As String, ByVal MONTO As String, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 8
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CAJA_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = CAJA_ID
        cNameColumnas(1) = "TIENDA_ID"
        cTiposColumnas(1) = "INT"
        cDatosColumnas(1) = TIENDA_ID
        cNameColumnas(2) = "DESCRIPCION"
        cTiposColumnas(2) = "CHAR(250)"
        cDatosColumnas(2) = DESCRIPCION
        cNameColumnas(3) = "MONTO_CAJA"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = MONTO
        cNameColumnas(4) = "FECHA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = cFecha
        cNameColumnas(5) = "HORA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cDatosColumnas(5) = cHoraMinuto
        cNameColumnas(6) = "FECHA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cDatosColumnas(6) = cFecha
        cNameColumnas(7) = "HORA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cHoraMinuto
        cNameColumnas(8) = "ENABLE"
        cTiposColumnas(8) = "INT"
        cDatosColumnas(8) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_CAJAS", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CAJAS", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds one link between a cut and a ticket. Linking a cut to several tickets takes one call
    ''' per ticket.
    ''' </summary>
    Public Function InsertaTabla_CORTE_TICKET(ByVal CORTE_ID As Integer, ByVal TICKET_ID As Integer, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 6
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CORTE_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = CORTE_ID
        cNameColumnas(1) = "TICKET_ID"
        cTiposColumnas(1) = "CHAR(250)"
        ' The Integer TICKET_ID is put into the string array as its decimal text, e.g. 42 becomes
        ' "42", and is sent with the CHAR(250) type.
        cDatosColumnas(1) = TICKET_ID
        cNameColumnas(2) = "FECHA_REGISTRO"
        cTiposColumnas(2) = "CHAR(10)"
        cDatosColumnas(2) = cFecha
        cNameColumnas(3) = "HORA_REGISTRO"
        cTiposColumnas(3) = "CHAR(10)"
        cDatosColumnas(3) = cHoraMinuto
        cNameColumnas(4) = "FECHA_MODIFICADO"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = cFecha
        cNameColumnas(5) = "HORA_MODIFICADO"
        cTiposColumnas(5) = "CHAR(10)"
        cDatosColumnas(5) = cHoraMinuto
        cNameColumnas(6) = "ENABLE"
        cTiposColumnas(6) = "INT"
        cDatosColumnas(6) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "CORTE_TICKET", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla CORTE_TICKET", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Inserts a cut and returns its CORTE_ID. It returns 0 when the insert fails or when the new
    ''' row cannot be found again.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_CORTES(ByVal TIENDA_ID As Integer, ByVal CAJA_ID As Integer, ByVal MONTO_CAJA As String, ByVal VENTA As String, ByVal EFECTIVO As String, ByVal TARJETA As String, ByVal DOCUMENTOS As String, ByVal USUARIO As Integer, ByVal ENABLE As Integer) As Integer
        Const cNumColumns = 12
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "TIENDA_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = TIENDA_ID
        cNameColumnas(1) = "CAJA_ID"
        cTiposColumnas(1) = "INT"
        cDatosColumnas(1) = CAJA_ID
        cNameColumnas(2) = "MONTO_CAJA"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = MONTO_CAJA
        cNameColumnas(3) = "VENTA"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = VENTA
        cNameColumnas(4) = "EFECTIVO"
        cTiposColumnas(4) = "CHAR(50)"
        cDatosColumnas(4) = EFECTIVO
        cNameColumnas(5) = "TARJETA"
        cTiposColumnas(5) = "CHAR(50)"
        cDatosColumnas(5) = TARJETA
        cNameColumnas(6) = "DOCUMENTOS"
        cTiposColumnas(6) = "CHAR(50)"
        cDatosColumnas(6) = DOCUMENTOS
        cNameColumnas(7) = "USUARIO"
        cTiposColumnas(7) = "INT"
        cDatosColumnas(7) = USUARIO
        cNameColumnas(8) = "FECHA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cDatosColumnas(8) = cFecha
        cNameColumnas(9) = "HORA_REGISTRO"
        cTiposColumnas(9) = "CHAR(10)"
        cDatosColumnas(9) = cHoraMinuto
        cNameColumnas(10) = "FECHA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cDatosColumnas(10) = cFecha
        cNameColumnas(11) = "HORA_MODIFICADO"
        cTiposColumnas(11) = "CHAR(10)"
        cDatosColumnas(11) = cHoraMinuto
        cNameColumnas(12) = "ENABLE"
        cTiposColumnas(12) = "INT"
        cDatosColumnas(12) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_CORTES", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Dim dtCortes As New DataTable
            ' Finds the new row by the registration date and time written above, not by the
            ' highest id.
            dtCortes = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_CORTES")
            For i = 0 To dtCortes.Rows.Count - 1
                ' Trim strips surrounding spaces from the stored values before comparing them. The
                ' first row that matches wins, so when two cuts are registered within the same
                ' second, the one read first is returned.
                If Trim(dtCortes.Rows(i)("FECHA_REGISTRO")) = cFecha And Trim(dtCortes.Rows(i)("HORA_REGISTRO")) = cHoraMinuto Then
                    Return dtCortes.Rows(i)("CORTE_ID")
                End If
            Next
            ' Reached when the insert succeeded but no row matched, for example when the stored
            ' text differs in format from cFecha or cHoraMinuto.
            Return 0

        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CORTES", MsgBoxStyle.Critical)
            End If
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Attaches a document to a cut through CORTE_ID, such as an id returned by
    ''' InsertaTabla_REGISTRO_CORTES. FECHA_DOC and HORA_DOC are stored as given, separately from
    ''' the registration stamps.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_DOCUMENTOS(ByVal CORTE_ID As Integer, ByVal DOCUMENTO As String, ByVal FOLIO_DOC As String, ByVal FECHA_DOC As String, ByVal HORA_DOC As String, ByVal DESCRIPCION As String, ByVal USUARIO As Integer, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 11
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CORTE_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = CORTE_ID
        cNameColumnas(1) = "DOCUMENTO"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = DOCUMENTO
        cNameColumnas(2) = "FOLIO_DOC"
        cTiposColumnas(2) = "CAHR(50)"
        cDatosColumnas(2) = FOLIO_DOC
        cNameColumnas(3) = "FECHA_DOC"
        cTiposColumnas(3) = "CHAR(10)"
        cDatosColumnas(3) = FECHA_DOC
        cNameColumnas(4) = "HORA_DOC"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = HORA_DOC
        cNameColumnas(5) = "DESCRIPCION"
        cTiposColumnas(5) = "CHAR(50)"
        cDatosColumnas(5) = DESCRIPCION
        cNameColumnas(6) = "USUARIO"
        cTiposColumnas(6) = "INT"
        cDatosColumnas(6) = USUARIO
        cNameColumnas(7) = "FECHA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cFecha
        cNameColumnas(8) = "HORA_REGISTRO"
        cTiposColumnas(8) = "CHAR(10)"
        cDatosColumnas(8) = cHoraMinuto
        cNameColumnas(9) = "FECHA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cDatosColumnas(9) = cFecha
        cNameColumnas(10) = "HORA_MODIFICADO"
        cTiposColumnas(10) = "CHAR(10)"
        cDatosColumnas(10) = cHoraMinuto
        cNameColumnas(11) = "ENABLE"
        cTiposColumnas(11) = "INT"
        cDatosColumnas(11) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_DOCUMENTOS", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_DOCUMENTOS", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Records one authorization for ORDEN_ID. AUTORIZACIONES_TARJETA names no key column, so one
    ''' order can carry several such rows.
    ''' </summary>
    Public Function InsertaTabla_AUTORIZACIONES_TARJETA(ByVal ORDEN_ID As Integer, ByVal FORMA_PAGO As String, ByVal AUTORIZACION As String, ByVal MONTO As String, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 8
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "ORDEN_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = ORDEN_ID
        cNameColumnas(1) = "FORMA_PAGO"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = FORMA_PAGO
        cNameColumnas(2) = "AUTORIZACION"
        cTiposColumnas(2) = "CHAR(250)"
        cDatosColumnas(2) = AUTORIZACION
        cNameColumnas(3) = "MONTO"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = MONTO
        cNameColumnas(4) = "FECHA_REGISTRO"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = cFecha
        cNameColumnas(5) = "HORA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cDatosColumnas(5) = cHoraMinuto
        cNameColumnas(6) = "FECHA_MODIFICADO"
        cTiposColumnas(6) = "CHAR(10)"
        cDatosColumnas(6) = cFecha
        cNameColumnas(7) = "HORA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cHoraMinuto
        cNameColumnas(8) = "ENABLE"
        cTiposColumnas(8) = "INT"
        cDatosColumnas(8) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "AUTORIZACIONES_TARJETA", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla AUTORIZACIONES_TARJETA", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Inserts an order header and returns the new ORDEN_ID, or 0 on failure. The sales lines,
    ''' ticket and card authorizations for the order then carry this id.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_ORDENES(ByVal TIENDA_ID As Integer, ByVal CAJA_ID As Integer, ByVal USUARIO As Integer, ByVal CLAVE_CLIENTE As String, ByVal ORDEN_ESTATUS As Integer, ByVal ENABLE As Integer) As Integer
        Const cNumColumns = 9
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "TIENDA_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = TIENDA_ID
        cNameColumnas(1) = "CAJA_ID"
        cTiposColumnas(1) = "INT"
        cDatosColumnas(1) = CAJA_ID
        cNameColumnas(2) = "USUARIO"
        cTiposColumnas(2) = "INT"
        cDatosColumnas(2) = USUARIO
        cNameColumnas(3) = "CLAVE_CLIENTE"
        cTiposColumnas(3) = "CHAR(10)"
        cDatosColumnas(3) = CLAVE_CLIENTE
        cNameColumnas(4) = "ORDEN_ESTATUS"
        cTiposColumnas(4) = "INT"
        cDatosColumnas(4) = ORDEN_ESTATUS
        cNameColumnas(5) = "FECHA_REGISTRO"
        cTiposColumnas(5) = "CHAR(10)"
        cDatosColumnas(5) = cFecha
        cNameColumnas(6) = "HORA_REGISTRO"
        cTiposColumnas(6) = "CHAR(10)"
        cDatosColumnas(6) = cHoraMinuto
        cNameColumnas(7) = "FECHA_MODIFICADO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cFecha
        cNameColumnas(8) = "HORA_MODIFICADO"
        cTiposColumnas(8) = "CHAR(10)"
        cDatosColumnas(8) = cHoraMinuto
        cNameColumnas(9) = "ENABLE"
        cTiposColumnas(9) = "INT"
        cDatosColumnas(9) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_ORDENES", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Dim DtOrden As New DataTable
            DtOrden = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_ORDENES")
            ' With one row, that row's id is returned. Otherwise the table is read again sorted by
            ' ORDEN_ID and the highest id is taken, e.g. 10, 11 and 14 give 14. This assumes no
            ' other order was inserted in between.
            If DtOrden.Rows.Count = 1 Then
                Return DtOrden.Rows(0)("ORDEN_ID")
            Else
                DtOrden = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_ORDENES ORDER BY ORDEN_ID")
                Return DtOrden.Rows(DtOrden.Rows.Count - 1)("ORDEN_ID")
            End If
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_ORDENES", MsgBoxStyle.Critical)
            End If
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Inserts a ticket for ORDEN_ID and returns the generated TICKET_ID, or 0 on failure, reading
    ''' the id back the same way as InsertaTabla_REGISTRO_ORDENES.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_TICKETS(ByVal ORDEN_ID As Integer, ByVal USUARIO As Integer, ByVal ENABLE As Integer) As Integer
        Const cNumColumns = 6
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "ORDEN_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = ORDEN_ID
        cNameColumnas(1) = "USUARIO"
        cTiposColumnas(1) = "INT"
        cDatosColumnas(1) = USUARIO
        cNameColumnas(2) = "FECHA_REGISTRO"
        cTiposColumnas(2) = "CHAR(10)"
        cDatosColumnas(2) = cFecha
        cNameColumnas(3) = "HORA_REGISTRO"
        cTiposColumnas(3) = "CHAR(10)"
        cDatosColumnas(3) = cHoraMinuto
        cNameColumnas(4) = "FECHA_MODIFICADO"
        cTiposColumnas(4) = "CHAR(10)"
        cDatosColumnas(4) = cFecha
        cNameColumnas(5) = "HORA_MODIFICADO"
        cTiposColumnas(5) = "CHAR(10)"
        cDatosColumnas(5) = cHoraMinuto
        cNameColumnas(6) = "ENABLE"
        cTiposColumnas(6) = "INT"
        cDatosColumnas(6) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_TICKETS", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Dim DtTickets As New DataTable
            DtTickets = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_TICKETS")
            If DtTickets.Rows.Count = 1 Then
                Return DtTickets.Rows(0)("TICKET_ID")
            Else
                DtTickets = AC_PDV.QueryExe(ConexionAccessPDV, "SELECT * FROM REGISTRO_TICKETS ORDER BY TICKET_ID")
                Return DtTickets.Rows(DtTickets.Rows.Count - 1)("TICKET_ID")
            End If
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_TICKETS", MsgBoxStyle.Critical)
            End If
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Writes one sale line for ORDEN_ID with ENABLE fixed at 1. On failure it returns False
    ''' without a message, whatever MsgBoxesCajaV10 holds. Without an As clause the result is an
    ''' Object.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_VENTA(ByVal ORDEN_ID As Integer, ByVal PRODUCTO_ID As Integer, ByVal ARTICULO_ID As String, ByVal CODIGO_BARRA As String, ByVal NOMBRE_COMERCIAL As String, ByVal MARCA_COMERCIAL As String, ByVal DESCRIPCION As String, ByVal CANTIDAD As String, ByVal UNIDAD As String, ByVal PRECIO_NORMAL As String, ByVal DESCUENTO_PORCIENTO1 As String, ByVal DESCUENTO_PORCIENTO2 As String, ByVal OTROS_DESCUENTOS As String, ByVal REGLA_ID As Integer, ByVal PRECIO_FINAL_NETO As String, ByVal PRECIO_FINAL As String, ByVal IMPUESTO As String)
        ' cNumColumns 21 gives 22 slots, covering ORDEN_ID through ENABLE; NUM is generated by the
        ' table.
        Const cNumColumns = 21
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "ORDEN_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = ORDEN_ID
        cNameColumnas(1) = "PRODUCTO_ID"
        cTiposColumnas(1) = "INT"
        cDatosColumnas(1) = PRODUCTO_ID
        cNameColumnas(2) = "ARTICULO_ID"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = ARTICULO_ID
        cNameColumnas(3) = "CODIGO_BARRA"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = CODIGO_BARRA
        cNameColumnas(4) = "NOMBRE_COMERCIAL"
        cTiposColumnas(4) = "CHAR(100)"
        cDatosColumnas(4) = NOMBRE_COMERCIAL
        cNameColumnas(5) = "MARCA_COMERCIAL"
        cTiposColumnas(5) = "CHAR(100)"
        cDatosColumnas(5) = MARCA_COMERCIAL
        cNameColumnas(6) = "DESCRIPCION"
        cTiposColumnas(6) = "CHAR(250)"
        cDatosColumnas(6) = DESCRIPCION
        cNameColumnas(7) = "CANTIDAD"
        cTiposColumnas(7) = "CHAR(50)"
        cDatosColumnas(7) = CANTIDAD
        cNameColumnas(8) = "UNIDAD"
        cTiposColumnas(8) = "CHAR(20)"
        cDatosColumnas(8) = UNIDAD
        cNameColumnas(9) = "PRECIO_NORMAL"
        cTiposColumnas(9) = "CHAR(50)"
        cDatosColumnas(9) = PRECIO_NORMAL
        cNameColumnas(10) = "DESCUENTO_PORCIENTO1"
        cTiposColumnas(10) = "CHAR(3)"
        cDatosColumnas(10) = DESCUENTO_PORCIENTO1
        cNameColumnas(11) = "DESCUENTO_PORCIENTO2"
        cTiposColumnas(11) = "CHAR(3)"
        cDatosColumnas(11) = DESCUENTO_PORCIENTO2
        cNameColumnas(12) = "OTROS_DESCUENTOS"
        cTiposColumnas(12) = "CHAR(250)"
        cDatosColumnas(12) = OTROS_DESCUENTOS
        cNameColumnas(13) = "REGLA_ID"
        cTiposColumnas(13) = "INT"
        cDatosColumnas(13) = REGLA_ID
        cNameColumnas(14) = "PRECIO_FINAL_NETO"
        cTiposColumnas(14) = "CHAR(50)"
        cDatosColumnas(14) = PRECIO_FINAL_NETO
        cNameColumnas(15) = "PRECIO_FINAL"
        cTiposColumnas(15) = "CHAR(50)"
        cDatosColumnas(15) = PRECIO_FINAL
        cNameColumnas(16) = "IMPUESTO"
        cTiposColumnas(16) = "CHAR(50)"
        cDatosColumnas(16) = IMPUESTO
        cNameColumnas(17) = "FECHA_REGISTRO"
        cTiposColumnas(17) = "CHAR(10)"
        cDatosColumnas(17) = cFecha
        cNameColumnas(18) = "HORA_REGISTRO"
        cTiposColumnas(18) = "CHAR(10)"
        cDatosColumnas(18) = cHoraMinuto
        cNameColumnas(19) = "FECHA_MODIFICADO"
        cTiposColumnas(19) = "CHAR(10)"
        cDatosColumnas(19) = cFecha
        cNameColumnas(20) = "HORA_MODIFICADO"
        cTiposColumnas(20) = "CHAR(10)"
        cDatosColumnas(20) = cHoraMinuto
        cNameColumnas(21) = "ENABLE"
        cTiposColumnas(21) = "INT"
        cDatosColumnas(21) = 1

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_VENTA", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds one working line to PREORDEN_TEMP. The generated NUM, which the edit and delete methods
    ''' need, is not returned, so a caller that needs it has to read the table.
    ''' </summary>
    Public Function InsertaTabla_PREORDEN_TEMP(ByVal PRODUCTO_ID As Integer, ByVal ARTICULO_ID As String, ByVal CODIGO_BARRA As String, ByVal LOCALIZADOR As String, ByVal CANTIDAD As String, ByVal DESCRIPCION As String, ByVal UNIDAD As String, ByVal PRECIO_NORMAL As String, ByVal PRECIO_FINAL As String, ByVal IMPORTE As String) As Boolean
        Const cNumColumns = 9
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "PRODUCTO_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = PRODUCTO_ID
        cNameColumnas(1) = "ARTICULO_ID"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = ARTICULO_ID
        cNameColumnas(2) = "CODIGO_BARRA"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = CODIGO_BARRA
        cNameColumnas(3) = "LOCALIZADOR"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = LOCALIZADOR
        cNameColumnas(4) = "CANTIDAD"
        cTiposColumnas(4) = "CHAR(50)"
        cDatosColumnas(4) = CANTIDAD
        cNameColumnas(5) = "DESCRIPCION"
        cTiposColumnas(5) = "CHAR(250)"
        cDatosColumnas(5) = DESCRIPCION
        cNameColumnas(6) = "UNIDAD"
        cTiposColumnas(6) = "CHAR(50)"
        cDatosColumnas(6) = UNIDAD
        cNameColumnas(7) = "PRECIO_NORMAL"
        cTiposColumnas(7) = "CHAR(50)"
        cDatosColumnas(7) = PRECIO_NORMAL
        cNameColumnas(8) = "PRECIO_FINAL"
        cTiposColumnas(8) = "CHAR(50)"
        cDatosColumnas(8) = PRECIO_FINAL
        cNameColumnas(9) = "IMPORTE"
        cTiposColumnas(9) = "CHAR(50)"
        cDatosColumnas(9) = IMPORTE

        If AC_TMP.InsertInTabla(ConexionAccessTMP, "PREORDEN_TEMP", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PREORDEN_TEMP", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds one payment row for ticket TICKED_ID. Repeated calls for the same ticket add more rows,
    ''' and RegistraCierreVenta later updates all of them together.
    ''' </summary>
    Public Function InsertaTabla_REGISTRO_PAGOS(ByVal TICKED_ID As Integer, ByVal FORMA_PAGO As String, ByVal MONEDA_HOME As String, ByVal MONEDA_CLIENTE As String, ByVal TIPO_CAMBIO As String, ByVal IMPORTE As String, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 10
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        '(TICKED_ID, FORMA_PAGO, MONEDA_HOME, MONEDA_CLIENTE, TIPO_CAMBIO, IMPORTE, FECHA_REGISTRO, HORA_REGISTRO, FECHA_MODIFICADO, HORA_MODIFICADO, ENABLE)
        cNameColumnas(0) = "TICKED_ID"
        cTiposColumnas(0) = "INT"
        cDatosColumnas(0) = TICKED_ID
        cNameColumnas(1) = "FORMA_PAGO"
        cTiposColumnas(1) = "CHAR(250)"
        cDatosColumnas(1) = FORMA_PAGO
        cNameColumnas(2) = "MONEDA_HOME"
        cTiposColumnas(2) = "CHAR(100)"
        cDatosColumnas(2) = MONEDA_HOME
        cNameColumnas(3) = "MONEDA_CLIENTE"
        cTiposColumnas(3) = "CHAR(100)"
        cDatosColumnas(3) = MONEDA_CLIENTE
        cNameColumnas(4) = "TIPO_CAMBIO"
        cTiposColumnas(4) = "CHAR(50)"
        cDatosColumnas(4) = TIPO_CAMBIO
        cNameColumnas(5) = "IMPORTE"
        cTiposColumnas(5) = "CHAR(50)"
        cDatosColumnas(5) = IMPORTE
        cNameColumnas(6) = "FECHA_REGISTRO"
        cTiposColumnas(6) = "CHAR(10)"
        cDatosColumnas(6) = cFecha
        cNameColumnas(7) = "HORA_REGISTRO"
        cTiposColumnas(7) = "CHAR(10)"
        cDatosColumnas(7) = cHoraMinuto
        cNameColumnas(8) = "FECHA_MODIFICADO"
        cTiposColumnas(8) = "CHAR(10)"
        cDatosColumnas(8) = cFecha
        cNameColumnas(9) = "HORA_MODIFICADO"
        cTiposColumnas(9) = "CHAR(10)"
        cDatosColumnas(9) = cHoraMinuto
        cNameColumnas(10) = "ENABLE"
        cTiposColumnas(10) = "INT"
        cDatosColumnas(10) = ENABLE

        If AC_PDV.InsertInTabla(ConexionAccessPDV, "REGISTRO_PAGOS", cNameColumnas, cTiposColumnas, cDatosColumnas, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_PAGOS", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rewrites MONTO_CAJA and ENABLE, plus the modification stamp, on the rows whose CAJA_ID
    ''' matches. The condition is built as, e.g., "CAJA_ID=3".
    ''' </summary>
    Public Function EditaTabla_REGISTRO_CAJAS(ByVal CAJA_ID As Integer, ByVal MONTO_CAJA As String, ByVal ENABLE As Integer) As Boolean
        Const cNumColumns = 3
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "MONTO_CAJA"
        cTiposColumnas(0) = "CHAR(50)"
        cDatosColumnas(0) = MONTO_CAJA
        cNameColumnas(1) = "FECHA_MODIFICADO"
        cTiposColumnas(1) = "CHAR(10)"
        cDatosColumnas(1) = cFecha
        cNameColumnas(2) = "HORA_MODIFICADO"
        cTiposColumnas(2) = "CHAR(10)"
        cDatosColumnas(2) = cHoraMinuto
        cNameColumnas(3) = "ENABLE"
        cTiposColumnas(3) = "INT"
        cDatosColumnas(3) = ENABLE

        If AC_PDV.UpdateInTabla(ConexionAccessPDV, "REGISTRO_CAJAS", cNameColumnas, cTiposColumnas, cDatosColumnas, "CAJA_ID=" & CAJA_ID, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla REGISTRO_CAJAS", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replaces CANTIDAD, both prices and IMPORTE on the line whose NUM equals IdPreOrden. IMPORTE
    ''' is stored as given and is not derived here from the quantity or the prices.
    ''' </summary>
    Public Function EditaTabla_PREORDEN_TEMP(ByVal IdPreOrden As Integer, ByVal CANTIDAD As String, ByVal PRECIO_NORMAL As String, ByVal PRECIO_FINAL As String, ByVal IMPORTE As String) As Boolean
        Const cNumColumns = 3
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        cNameColumnas(0) = "CANTIDAD"
        cTiposColumnas(0) = "CHAR(50)"
        cDatosColumnas(0) = CANTIDAD
        cNameColumnas(1) = "PRECIO_NORMAL"
        cTiposColumnas(1) = "CHAR(50)"
        cDatosColumnas(1) = PRECIO_NORMAL
        cNameColumnas(2) = "PRECIO_FINAL"
        cTiposColumnas(2) = "CHAR(50)"
        cDatosColumnas(2) = PRECIO_FINAL
        cNameColumnas(3) = "IMPORTE"
        cTiposColumnas(3) = "CHAR(50)"
        cDatosColumnas(3) = IMPORTE

        ' PREORDEN_TEMP has no stamp columns, so the update writes only these four fields. The
        ' condition is built as, e.g., "NUM=7".
        If AC_TMP.UpdateInTabla(ConexionAccessTMP, "PREORDEN_TEMP", cNameColumnas, cTiposColumnas, cDatosColumnas, "NUM=" & IdPreOrden, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PREORDEN_TEMP", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function

    Public Function EliminaRegistro_PREORDEN_TEMP(ByVal IdPreOrden As Integer) As Boolean
        Const cNumColumns = 2
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String


        ' DeleteInTabla takes the key column, its type and the value as separate arguments instead
        ' of a condition string. Only the line with that NUM is removed.
        If AC_TMP.DeleteInTabla(ConexionAccessTMP, "PREORDEN_TEMP", "NUM", "INT", IdPreOrden, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al Borrar el registro de la tabla PREORDEN_TEMP", MsgBoxStyle.Critical)
            End If
            Return False
        End If

    End Function
    Public Function EditaCantidad_PREORDEN_TEMP(ByVal NumPreOrden As Integer, ByVal CANTIDAD As String) As Boolean
        Const cNumColumns = 0
        Dim cNameColumnas(cNumColumns) As String
        Dim cFecha As String = FechaSistema()
        Dim cHoraMinuto As String = Replace(TimeString, "-", ":")
        Dim cTiposColumnas(cNumColumns) As String
        Dim cDatosColumnas(cNumColumns) As String

        ' Only CANTIDAD changes; the prices and IMPORTE keep their old values.
        ' EditaTabla_PREORDEN_TEMP is the method that rewrites IMPORTE together with the quantity.
        cNameColumnas(0) = "CANTIDAD"
        cTiposColumnas(0) = "CHAR(50)"
        cDatosColumnas(0) = CANTIDAD

        If AC_TMP.UpdateInTabla(ConexionAccessTMP, "PREORDEN_TEMP", cNameColumnas, cTiposColumnas, cDatosColumnas, "NUM=" & NumPreOrden, 0) Then
            Return True
        Else
            If MsgBoxesCajaV10 Then
                MsgBox("Error al crear la tabla PREORDEN_TEMP", MsgBoxStyle.Critical)
            End If
            Return False
        End If
    End Function


#End Region

End Module
