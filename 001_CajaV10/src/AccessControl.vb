Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data

''' <summary>
''' Wraps one shared OleDb connection to an Access database and runs DDL and DML by building SQL
''' text. A positive StructureV10 switches table and column lookups from the provider schema to the
''' registry tables DATABASES, DATABASE_TABLAS and DATABASE_CAMPOS, and makes CrearTabla record what
''' it creates there.
''' </summary>
Class AccessControl
    'Conectores Base de Datos

    Public ContadorAccess As Integer = 0
    ''' <summary>
    ''' When True, failures are reported with MsgBox. AbrirConexion and CerrarConexion show their
    ''' errors regardless of this flag.
    ''' </summary>
    Public MsgBoxesAccess As Boolean = True
    Public LoggesAccess As Boolean = False

    ''' <summary>
    ''' The single connection that every schema read and every QueryExe call goes through. A helper
    ''' closes it afterwards only when that helper was the one that opened it.
    ''' </summary>
    Public DBconect As New OleDbConnection
    ''' <summary>
    ''' Used only by DB, User and Password to pull values out of a connection string.
    ''' </summary>
    Private AccessHerramientas As New Global.EvvaRia.AccessControl
    ''' <summary>
    ''' Set only by AbrirConexion and CerrarConexion. The helpers read it to decide whether they own
    ''' the current open.
    ''' </summary>
    Public ConexionAbierta As Boolean = False

    ''' <summary>
    ''' Ensures the three registry tables exist. Each loop pass creates at most one, in the order
    ''' DATABASES, DATABASE_TABLAS, DATABASE_CAMPOS, then re-checks from the top. On an empty
    ''' database it creates all three over three passes and returns True on the fourth. It returns
    ''' False as soon as a creation fails. CrearTabla is called without StructureV10, so these
    ''' tables are not themselves recorded in the registry.
    ''' </summary>
    Public Function CreateStructure(ByVal Conexion As String) As Boolean
        Dim CamposCreados(0) As String
        ' The loop ends only through a Return. CrearTabla re-checks the table after CREATE TABLE,
        ' so any pass that continues has added one more table.
        Do
            If TablaExiste(Conexion, "DATABASES") Then
                If TablaExiste(Conexion, "DATABASE_TABLAS") Then
                    If TablaExiste(Conexion, "DATABASE_CAMPOS") Then
                        Return True
                    Else
                        'Creamos la tabla D.B. campos
                        CamposCreados = {"CAMPO_ID INT NOT NULL", "DATABASE_ID INT NOT NULL", "TABLA_ID INT NOT NULL", "CAMPO_NOMBRE CHAR(250) NOT NULL", "CAMPO_TIPO CHAR(250) NOT NULL", "FECHA_REGISTRO CHAR(10) NOT NULL", "HORA_REGISTRO CHAR(10) NOT NULL", "ESTATUS_ENABLE INT NOT NULL", _
                                     "FECHA_BAJA CHAR(10) NOT NULL", "HORA_BAJA CHAR(10) NOT NULL"}
                        ' On success the empty Then falls through to Loop, which re-checks all
                        ' three tables.
                        If CrearTabla(Conexion, "DATABASE_CAMPOS", CamposCreados, "CAMPO_ID") Then
                        Else
                            Return False
                        End If
                    End If
                Else
                    'Creamos la tabla D.B. tablas
                    CamposCreados = {"TABLA_ID INT NOT NULL", "DATABASE_ID INT NOT NULL", "TABLA_NOMBRE CHAR(250) NOT NULL", "FECHA_REGISTRO CHAR(10) NOT NULL", "HORA_REGISTRO CHAR(10) NOT NULL", "ESTATUS_ENABLE INT NOT NULL", "FECHA_BAJA CHAR(10) NOT NULL", _
                                 "HORA_BAJA CHAR(10) NOT NULL"}
                    If CrearTabla(Conexion, "DATABASE_TABLAS", CamposCreados, "TABLA_ID") Then
                    Else
                        Return False
                    End If
                End If
            Else
                'Creamos la tabla D.B. databases
                CamposCreados = {"DATABASE_ID INT NOT NULL", "DATABASE_NOMBRE CHAR(250) NOT NULL", "FECHA_REGISTRO CHAR(10) NOT NULL", "HORA_REGISTRO CHAR(10) NOT NULL", "ESTATUS_ENABLE INT NOT NULL", "FECHA_BAJA CHAR(10) NOT NULL", _
                                 "HORA_BAJA CHAR(10) NOT NULL"}
                If CrearTabla(Conexion, "DATABASES", CamposCreados, "DATABASE_ID") Then
                Else
                    Return False
                End If
            End If
        Loop
    End Function
    ''' <summary>
    ''' Creates Tabla from entries of the form "NAME TYPE [constraints]", joined into a column list,
    ''' with an optional primary key. With StructureV10 = 0 an existing table counts as success.
    ''' With a positive value the table must be new, and the value must already be a DATABASE_ID in
    ''' DATABASES. The table and each of its columns are then registered under that ID.
    ''' </summary>
    Public Function CrearTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal Campos_y_Tipo() As String, ByVal ClavePrimaria As String, Optional StructureV10 As Integer = 0) As Boolean
        If StructureV10 > 0 Then
            ' The ID is passed as the searched value, while the optional StructureV10 of
            ' ValorCeldaExiste stays 0, so DATABASES and its column are looked up in the real
            ' schema. Unico False means any matching row is enough.
            If Not ValorCeldaExiste(Conexion, "DATABASES", "DATABASE_ID", StructureV10, False) Then
                If MsgBoxesAccess Then
                    MsgBox("Error al Checar el Valor de la Celda")
                End If
                Return False
            End If
        End If
        Dim campos_tipo2 As String
        Dim Cont As Integer
        'Agregamos los campos del array al acumulador y usamos el ciclo para unirlos
        campos_tipo2 = "(" & Campos_y_Tipo(0)
        For Cont = 1 To Campos_y_Tipo.Count - 1
            campos_tipo2 = campos_tipo2 & "," & Campos_y_Tipo(Cont)
        Next
        If ClavePrimaria = "" Then
            campos_tipo2 = campos_tipo2 & ")"
        Else
            campos_tipo2 = campos_tipo2 & ",PRIMARY KEY(" & ClavePrimaria & "))"
        End If
        ' This check runs before any SQL, so an existing table is never altered. Only registry
        ' mode treats an existing table as an error.
        If TablaExiste(Conexion, Tabla) Then
            If StructureV10 = 0 Then
                Return True
            ElseIf MsgBoxesAccess Then
                MsgBox("La Tabla ya Existe")
            End If
            Return False
        Else
            QueryExe(Conexion, "CREATE TABLE " & Tabla & campos_tipo2)
            ' The result of CREATE TABLE is not checked directly. Re-reading the table list
            ' confirms whether the table was created.
            If TablaExiste(Conexion, Tabla) Then
                If StructureV10 = 0 Then
                    Return True
                End If
                Dim ArrayCampos(Campos_y_Tipo.Count - 1) As String
                Dim ArrayTipos(Campos_y_Tipo.Count - 1) As String
                Dim ArrayTemp() As String = Nothing
                ' Campo, Tipo and Entrada are parallel arrays for InsertInTabla, first sized for
                ' the eight DATABASE_TABLAS columns.
                Dim Campo As String() = New String(7) {}
                Dim Tipo As String() = New String(7) {}
                Dim Entrada As String() = New String(7) {}
                ' Each entry is split on spaces: the first word is the column name and the second
                ' the recorded type. So "CAMPO_NOMBRE CHAR(250) NOT NULL" is recorded as
                ' CAMPO_NOMBRE with type CHAR(250), and the constraint words are dropped. Every
                ' entry therefore needs at least one space, or element 1 does not exist.
                For I As Integer = 0 To Campos_y_Tipo.Count - 1
                    ArrayTemp = Split(Campos_y_Tipo(I), " ")
                    ArrayCampos(I) = ArrayTemp(0)
                    ArrayTipos(I) = ArrayTemp(1)
                Next
                Dim ID_Tabla As Integer
                Campo(0) = "TABLA_ID"
                Campo(1) = "DATABASE_ID"
                Campo(2) = "TABLA_NOMBRE"
                Campo(3) = "FECHA_REGISTRO"
                Campo(4) = "HORA_REGISTRO"
                Campo(5) = "ESTATUS_ENABLE"
                Campo(6) = "FECHA_BAJA"
                Campo(7) = "HORA_BAJA"
                Tipo(0) = "INT"
                Tipo(1) = "INT"
                Tipo(2) = "CHAR"
                Tipo(3) = "CHAR"
                Tipo(4) = "CHAR"
                Tipo(5) = "INT"
                Tipo(6) = "CHAR"
                Tipo(7) = "CHAR"
                ' The new TABLA_ID is the current row count plus one: with 4 rows in
                ' DATABASE_TABLAS the table gets 5. CountRegistros returns 0 on failure, which
                ' would yield 1.
                ID_Tabla = Val(CountRegistros(Conexion, "DATABASE_TABLAS")) + 1
                ' Numbers are stored as strings here. The matching INT entries in Tipo make
                ' InsertInTabla write them unquoted.
                Entrada(0) = ID_Tabla
                Entrada(1) = StructureV10
                Entrada(2) = Tabla
                ' The registration date comes from CajaControlV10.FechaSistema and the time from
                ' TimeString. The removal date and time hold fixed XX placeholders while
                ' ESTATUS_ENABLE is 1.
                Entrada(3) = CajaControlV10.FechaSistema
                Entrada(4) = TimeString
                Entrada(5) = 1
                Entrada(6) = "XX/XX/XXXX"
                Entrada(7) = "XX:XX:XX"

                ' InsertInTabla rewrites the Valores array it receives, quoting text values in
                ' place, so the arrays are rebuilt for DATABASE_CAMPOS rather than reused.
                If InsertInTabla(Conexion, "DATABASE_TABLAS", Campo, Tipo, Entrada, StructureV10) Then
                    ' ReDim without Preserve clears the arrays and sizes them for the ten
                    ' DATABASE_CAMPOS columns. The order differs from the CREATE order in
                    ' CreateStructure, which works because the INSERT names its columns.
                    ReDim Campo(9)
                    ReDim Tipo(9)
                    ReDim Entrada(9)
                    Campo(0) = "CAMPO_ID"
                    Campo(1) = "DATABASE_ID"
                    Campo(2) = "TABLA_ID"
                    Campo(3) = "CAMPO_NOMBRE"
                    Campo(4) = "FECHA_REGISTRO"
                    Campo(5) = "HORA_REGISTRO"
                    Campo(6) = "ESTATUS_ENABLE"
                    Campo(7) = "FECHA_BAJA"
                    Campo(8) = "HORA_BAJA"
                    Campo(9) = "CAMPO_TIPO"
                    Tipo(0) = "INT"
                    Tipo(1) = "INT"
                    Tipo(2) = "INT"
                    Tipo(3) = "CHAR"
                    Tipo(4) = "CHAR"
                    Tipo(5) = "CHAR"
                    Tipo(6) = "INT"
                    Tipo(7) = "CHAR"
                    Tipo(8) = "CHAR"
                    Tipo(9) = "CHAR"
                    ' Every Entrada element is reassigned on each pass because the previous
                    ' InsertInTabla call left quoted copies in it. CAMPO_ID is recounted per row,
                    ' so three fields added when DATABASE_CAMPOS has 10 rows get IDs 11, 12 and
                    ' 13.
                    For I As Integer = 0 To ArrayCampos.Count - 1
                        Entrada(0) = Val(CountRegistros(Conexion, "DATABASE_CAMPOS")) + 1
                        Entrada(1) = StructureV10
                        Entrada(2) = ID_Tabla
                        Entrada(3) = ArrayCampos(I)
                        Entrada(4) = CajaControlV10.FechaSistema
                        Entrada(5) = TimeString
                        Entrada(6) = 1
                        Entrada(7) = "XX/XX/XXXX"
                        Entrada(8) = "XX:XX:XX"
                        Entrada(9) = ArrayTipos(I)
                        If InsertInTabla(Conexion, "DATABASE_CAMPOS", Campo, Tipo, Entrada, StructureV10) Then
                            ' Success is returned only after the last field. Any failed insert
                            ' returns False at once, leaving the new table and the rows inserted
                            ' so far in place.
                            If I = ArrayCampos.Count - 1 Then
                                Return True
                            End If
                        Else
                            If MsgBoxesAccess Then
                                MsgBox("Error al insertar en tabla Database Campos")
                            End If
                            Return False
                        End If
                    Next
                Else
                    If MsgBoxesAccess Then
                        MsgBox("Error al insertar en tabla Database Tablas")
                    End If
                    Return False
                End If
            Else
                If MsgBoxesAccess Then
                    MsgBox("Error porque no existe la tabla despues de crearla")
                End If
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns an untyped Boolean: True when QueryExe produced a result. It does produce one for
    ''' DROP TABLE, since the adapter returns an empty table after running a statement that has no
    ''' rows.
    ''' </summary>
    Public Function BorrarTabla(ByVal Conexion As String, ByVal Tabla As String, Optional StructureV10 As Integer = 0)
        Dim Comando As String = "DROP TABLE " & Tabla
        Try
            Dim Result As DataTable = QueryExe(Conexion, Comando)
            Return Result IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Copies structure and rows into a new table with SELECT INTO. It refuses when the target
    ''' already exists or the source is missing, so nothing is overwritten.
    ''' </summary>
    Public Function CopiarTabla(ByVal Conexion As String, ByVal TablaFuente As String, ByVal TablaCopia As String) As Boolean
        If TablaExiste(Conexion, TablaCopia) Then   'Verifica si la nueva no existe para no sobreescribir
            Return False
        Else
            If Not TablaExiste(Conexion, TablaFuente) Then  'Verifica que si exista la tabla fuente
                Return False
            End If
        End If
        Dim Result As New DataTable
        Result = QueryExe(Conexion, "SELECT * INTO " & TablaCopia & " FROM " & TablaFuente)
        If Result Is Nothing Then   'Ejecuta la copia
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Adds one column, with TipoDato inserted as SQL text: CampoName "TOTAL" and TipoDato "INT"
    ''' give ALTER TABLE T ADD TOTAL INT. Success means QueryExe returned a table rather than
    ''' Nothing.
    ''' </summary>
    Public Function AgregarCampoInTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal CampoName As String, ByVal TipoDato As String) As Boolean
        Dim Result As New DataTable
        Result = QueryExe(Conexion, "ALTER TABLE " & Tabla & " ADD " & CampoName & " " & TipoDato)
        If Result Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Renames by copying into NewTablaName and then dropping the source, so the data exists
    ''' somewhere at every step. If the drop fails, both tables remain and False is returned.
    ''' </summary>
    Public Function RenombrarTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal NewTablaName As String) As Boolean
        If TablaExiste(Conexion, Tabla) Then
        Else
            Return False
        End If
        If CopiarTabla(Conexion, Tabla, NewTablaName) Then
        Else
            Return False
        End If
        If BorrarTabla(Conexion, Tabla) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds CampoCopia with TipoDato and fills it from CampoFuente. It fails without changes if
    ''' CampoCopia already exists. If the UPDATE fails, the new, empty column stays.
    ''' </summary>
    Public Function CopiarCampoInTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal CampoFuente As String, ByVal CampoCopia As String, ByVal TipoDato As String) As Boolean
        Dim Result As New DataTable
        If CampoExiste(Conexion, Tabla, CampoCopia) Then
            Return False
        Else
            If AgregarCampoInTabla(Conexion, Tabla, CampoCopia, TipoDato) Then
            Else
                Return False
            End If
        End If
        ' The UPDATE has no WHERE, so every row receives its own CampoFuente value.
        Result = QueryExe(Conexion, "UPDATE " & Tabla & " SET " & CampoCopia & " = " & CampoFuente)
        If Result Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Renames a column as copy then drop, so TipoDato must suit the copied data. The old column is
    ''' removed only after the copy succeeded.
    ''' </summary>
    Public Function RenombrarCampoInTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal CampoName As String, ByVal NewCampoName As String, ByVal TipoDato As String) As Boolean
        If CopiarCampoInTabla(Conexion, Tabla, CampoName, NewCampoName, TipoDato) Then
        Else
            Return False
        End If
        If BorrarCampoInTabla(Conexion, Tabla, CampoName) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function BorrarCampoInTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal Campo As String) As Boolean
        Dim Result As New DataTable
        Result = QueryExe(Conexion, "ALTER TABLE " & Tabla & " DROP " & Campo)
        If Result Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Builds one INSERT from parallel arrays; Tipo and Valores must be at least as long as Campos.
    ''' INT and FLOAT values go in bare, DATE values are wrapped in CDate, and anything else is
    ''' quoted with single quotes doubled. Example: Campos {A,B}, Tipo {INT,CHAR}, Valores
    ''' {5,O'Neil} gives INSERT INTO T(A,B) VALUES(5,'O''Neil'). Valores is changed in place, so the
    ''' caller sees the quoted text afterwards.
    ''' </summary>
    Public Function InsertInTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal Campos() As String, ByVal Tipo() As String, ByVal Valores() As String, Optional StructureV10 As Integer = 0) As Boolean
        Try
            Dim Comando As String = "INSERT INTO " & Tabla & "("
            Dim Entrada As String = ""
            Dim Entrada2 As String = ""
            For I = 0 To Campos.Count - 1
                If Tipo(I) = "INT" Then
                ElseIf Tipo(I) = "FLOAT" Then
                ElseIf Tipo(I) = "DATE" Then
                    Valores(I) = "CDate('" & Replace(Valores(I), "'", "''") & "')"
                Else
                    Valores(I) = "'" & Replace(Valores(I), "'", "''") & "'"
                End If
                Entrada = Entrada & Campos(I) & ","
                Entrada2 = Entrada2 & Valores(I) & ","
            Next
            ' Trims the trailing comma from each list. An empty Campos array makes the Mid length
            ' -1, which throws and ends in the Catch with False.
            Entrada = Mid(Entrada, 1, Len(Entrada) - 1) & ") VALUES("
            Entrada2 = Mid(Entrada2, 1, Len(Entrada2) - 1) & ")"
            Comando = Comando & Entrada & Entrada2
            Dim Result As DataTable = QueryExe(Conexion, Comando)
            Return Result IsNot Nothing
        Catch ex As Exception
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds UPDATE Tabla SET a=v,... WHERE Llave, where Llave is the whole condition text
    ''' inserted as given, such as "ID=3". Only INT values stay bare here; with no FLOAT case, a
    ''' FLOAT value is quoted like text. Valores is rewritten in place as in InsertInTabla.
    ''' </summary>
    Public Function UpdateInTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal Campos() As String, ByVal Tipo() As String, ByVal Valores() As String, ByVal Llave As String, Optional StructureV10 As Integer = 0) As Boolean
        Try
            Dim Comando As String = "UPDATE " & Tabla & " SET "
            Dim Entrada As String = ""
            Dim Result As New DataTable
            For I = 0 To Campos.Count - 1
                If Tipo(I) = "INT" Then
                ElseIf Tipo(I) = "DATE" Then
                    Valores(I) = "CDate('" & Replace(Valores(I), "'", "''") & "')"
                Else
                    Valores(I) = "'" & Replace(Valores(I), "'", "''") & "'"
                End If
                Entrada = Entrada & Campos(I) & "=" & Valores(I) & ","
            Next
            Entrada = Mid(Entrada, 1, Len(Entrada) - 1)
            Result = QueryExe(Conexion, "SELECT * FROM " & Tabla)
            Entrada = Entrada & " WHERE " & Llave
            Comando = Comando & Entrada
            Result = QueryExe(Conexion, Comando)
            Return Result IsNot Nothing
        Catch ex As Exception
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes rows where CampoLlave equals one value. An INT key is parsed as Long and written
    ''' back, so "007" becomes 7, and non-numeric text throws and returns False. DATE keys use CDate
    ''' and other types are quoted. The result is an untyped Boolean.
    ''' </summary>
    Public Function DeleteInTabla(ByVal Conexion As String, ByVal Tabla As String, ByVal CampoLlave As String, ByVal TipoLlave As String, ByVal ValorLlave As String, Optional StructureV10 As Integer = 0)
        Try
            Dim Comando As String = "DELETE FROM " & Tabla & " WHERE " & CampoLlave & "="
            Dim Entrada As String = ""
            If TipoLlave = "INT" Then
                ValorLlave = Long.Parse(ValorLlave).ToString()
            ElseIf TipoLlave = "DATE" Then
                ValorLlave = "CDate('" & Replace(ValorLlave, "'", "''") & "')"
            Else
                ValorLlave = "'" & Replace(ValorLlave, "'", "''") & "'"
            End If
            Entrada = Entrada & ValorLlave
            Comando = Comando & Entrada
            Dim Result As DataTable = QueryExe(Conexion, Comando)
            Return Result IsNot Nothing
        Catch ex As Exception
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns Val of the COUNT(*) cell as an untyped Double. When the query fails, QueryExe
    ''' returns Nothing, reading its rows throws, and the Catch turns that into 0.
    ''' </summary>
    Public Function CountRegistros(ByVal Conexion As String, ByVal Tabla As String)
        Try
            Dim Comando As String = "SELECT COUNT(*) AS TOTAL FROM " & Tabla
            Dim Result As DataTable
            Result = QueryExe(Conexion, Comando)
            Return Val(Result.Rows(0)(0))
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Case-insensitive table lookup. In schema mode the name is read from column 2 of the OLE DB
    ''' tables rowset (TABLE_NAME). In registry mode ListaTablas returns DATABASE_ID and
    ''' TABLA_NOMBRE, so the name is column 1. A missing or empty list gives False.
    ''' </summary>
    Public Function TablaExiste(ByVal Conexion As String, ByVal Tabla As String, Optional StructureV10 As Integer = 0) As Boolean
        Dim ExisteTabla As Boolean = False
        Dim Columna As Integer = 0
        Dim ClavesDeTabla As DataTable = ListaTablas(Conexion, StructureV10)
        If ClavesDeTabla Is Nothing OrElse ClavesDeTabla.Rows.Count < 1 Then
            Return False
        End If
        ' The loop does not stop at the first match; the result is the same, but the whole list is
        ' scanned.
        For I = 0 To ClavesDeTabla.Rows.Count - 1
            If StructureV10 = 0 Then
                Columna = 2
            Else
                Columna = 1
            End If
            If ClavesDeTabla.Rows(I)(Columna).ToString.ToUpper = Tabla.ToUpper Then
                ExisteTabla = True
            Else
            End If
        Next
        Return ExisteTabla
    End Function
    ''' <summary>
    ''' Checks the table first, so a missing table gives False before any column list is read.
    ''' Column 0 of ListaCampos without detail is the column name in both modes: COLUMN_NAME in
    ''' schema mode, CAMPO_NOMBRE in registry mode. The match ignores case.
    ''' </summary>
    Public Function CampoExiste(ByVal Conexion As String, ByVal Tabla As String, ByVal Campo As String, Optional StructureV10 As Integer = 0) As Boolean
        Dim ExisteCampo As Boolean = False
        If TablaExiste(Conexion, Tabla, StructureV10) Then
        Else
            Return False
        End If
        Dim ClavesDeColumnas As DataTable = ListaCampos(Conexion, Tabla, False, StructureV10)
        If ClavesDeColumnas.Rows.Count < 1 Then
            Return False
        End If
        For I = 0 To ClavesDeColumnas.Rows.Count - 1
            If ClavesDeColumnas.Rows(I)(0).ToString.ToUpper = Campo.ToUpper Then
                ExisteCampo = True
            Else
            End If
        Next
        Return ExisteCampo
    End Function
    ''' <summary>
    ''' Looks for Llave among the primary key columns of every table. It compares column 3 of the
    ''' Primary_Keys rowset (COLUMN_NAME) without regard to case, and does not consider which table
    ''' the key belongs to.
    ''' </summary>
    Public Function LlaveExiste(ByVal Conexion As String, ByVal Llave As String, Optional StructureV10 As Integer = 0)
        Dim ExisteLlave As Boolean = False
        Dim ClavesDeColumnas As DataTable
        Dim Cerrar As Boolean = False
        Try
            ' Assigns the comparison result: Cerrar is True when the connection was not already
            ' open, so this method opens it and must close it before returning. QueryExe and the
            ' list methods use the same pattern.
            Cerrar = ConexionAbierta = False
            If Cerrar Then
                AbrirConexion(Conexion)
            End If
            ' Three empty restrictions ask for the keys of all tables at once.
            ClavesDeColumnas = DBconect.GetOleDbSchemaTable(OleDbSchemaGuid.Primary_Keys, New Object() {Nothing, Nothing, Nothing})
            For I = 0 To ClavesDeColumnas.Rows.Count - 1
                If ClavesDeColumnas.Rows(I)(3).ToString.ToUpper = Llave.ToUpper Then
                    ExisteLlave = True
                Else
                End If
            Next
            If Cerrar Then
                CerrarConexion()
            End If
            Return ExisteLlave
        Catch ex As Exception
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            ' Closing is attempted in its own Try so that a failing close still lets the method
            ' return False.
            Try
                If Cerrar Then
                    CerrarConexion()
                End If
            Catch ex2 As Exception
                If MsgBoxesAccess Then
                    MsgBox(ex2.Message)
                End If
            End Try
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Valor is used as a LIKE pattern after doubling single quotes, so wildcard characters in it
    ''' can match several values. With Unico True it returns True only when exactly one row matches;
    ''' with Unico False any match is enough. The table and column are verified first, in the same
    ''' StructureV10 mode.
    ''' </summary>
    Public Function ValorCeldaExiste(ByVal Conexion As String, ByVal Tabla As String, ByVal Campo As String, ByVal Valor As String, ByVal Unico As Boolean, Optional StructureV10 As Integer = 0) As Boolean
        Dim ExisteValor As Boolean = False
        Dim ClavesDeValores As DataTable
        Try
            If TablaExiste(Conexion, Tabla, StructureV10) Then
            Else
                Return False
            End If
            If CampoExiste(Conexion, Tabla, Campo, StructureV10) Then
            Else
                Return False
            End If
            ClavesDeValores = QueryExe(Conexion, "SELECT " & Campo & " FROM " & Tabla & " WHERE " & Campo & " LIKE '" & Replace(Valor, "'", "''") & "' ORDER BY " & Campo)
            ' Two matching rows clear ExisteValor, so they give False with Unico and True without
            ' it.
            If ClavesDeValores.Rows.Count < 1 Then
                Return False
            ElseIf ClavesDeValores.Rows.Count = 1 Then
                ExisteValor = True
            Else
                ExisteValor = False
            End If
            If Unico Then
                Return ExisteValor
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Schema mode returns the provider's table rowset and prints each TABLE_NAME to the console.
    ''' Registry mode returns DATABASE_ID and TABLA_NOMBRE rows from DATABASE_TABLAS for the given
    ''' ID. Nothing means the list could not be read.
    ''' </summary>
    Public Function ListaTablas(ByVal Conexion As String, Optional StructureV10 As Integer = 0) As DataTable
        Dim ClavesDeTabla As DataTable
        Dim Comando As String
        Try
            If StructureV10 = 0 Then
                Dim Cerrar As Boolean = False
                Try
                    Cerrar = ConexionAbierta = False
                    If Cerrar Then
                        AbrirConexion(Conexion)
                    End If
                    ' The fourth restriction filters on TABLE_TYPE, so views and system tables are
                    ' left out.
                    ClavesDeTabla = DBconect.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                    For I = 0 To ClavesDeTabla.Rows.Count - 1
                        Console.WriteLine(ClavesDeTabla.Rows(I).Item("TABLE_NAME").ToString)
                    Next
                    If Cerrar Then
                        CerrarConexion()
                    End If
                    Return ClavesDeTabla
                Catch ex As Exception
                    ' If closing also fails, that error is the one shown and the original one is
                    ' dropped.
                    Try
                        If Cerrar Then
                            CerrarConexion()
                        End If
                    Catch ex2 As Exception
                        If MsgBoxesAccess Then
                            MsgBox(ex2.Message)
                        End If
                        Return Nothing
                    End Try
                    If MsgBoxesAccess Then
                        MsgBox(ex.Message)
                    End If
                    Return Nothing
                End Try
            End If
            ' Reached only when StructureV10 is nonzero. The ID is quoted and matched with LIKE,
            ' so 3 becomes LIKE '3'.
            Comando = "SELECT DATABASE_ID,TABLA_NOMBRE FROM DATABASE_TABLAS WHERE DATABASE_ID LIKE '" & StructureV10 & "' ORDER BY TABLA_NOMBRE"
            ClavesDeTabla = QueryExe(Conexion, Comando)
            Return ClavesDeTabla
        Catch ex As Exception
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the columns of Tabla. Schema mode trims the provider's columns rowset: with Detalle
    ''' it leaves COLUMN_NAME, DATA_TYPE and CHARACTER_MAXIMUM_LENGTH and adds TIPO_DATO; without
    ''' it, only COLUMN_NAME. Registry mode reads DATABASE_CAMPOS rows for the table's TABLA_ID and
    ''' the given DATABASE_ID, adding CAMPO_TIPO when Detalle is set.
    ''' </summary>
    Public Function ListaCampos(ByVal Conexion As String, ByVal Tabla As String, ByVal Detalle As Boolean, Optional StructureV10 As Integer = 0) As DataTable
        Dim ClavesDeColumnas As DataTable
        Dim Cerrar As Boolean = False
        Try
            If StructureV10 = 0 Then
                If Detalle = True Then
                    Try
                        Cerrar = ConexionAbierta = False
                        If Cerrar Then
                            AbrirConexion(Conexion)
                        End If
                        ' Restricting the third value to Tabla limits the rowset to that table's
                        ' columns. The connection can be closed before trimming because the schema
                        ' result is already an in-memory DataTable.
                        ClavesDeColumnas = DBconect.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, Tabla, Nothing})
                        If Cerrar Then
                            CerrarConexion()
                        End If
                        ' Columns.Remove throws if a name is absent, which ends in the Catch with
                        ' Nothing.
                        ClavesDeColumnas.Columns.Remove("TABLE_CATALOG")
                        ClavesDeColumnas.Columns.Remove("TABLE_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("TABLE_NAME")
                        ClavesDeColumnas.Columns.Remove("COLUMN_GUID")
                        ClavesDeColumnas.Columns.Remove("COLUMN_PROPID")
                        ClavesDeColumnas.Columns.Remove("ORDINAL_POSITION")
                        ClavesDeColumnas.Columns.Remove("COLUMN_HASDEFAULT")
                        ClavesDeColumnas.Columns.Remove("COLUMN_DEFAULT")
                        ClavesDeColumnas.Columns.Remove("COLUMN_FLAGS")
                        ClavesDeColumnas.Columns.Remove("IS_NULLABLE")
                        ClavesDeColumnas.Columns.Remove("TYPE_GUID")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_OCTET_LENGTH")
                        ClavesDeColumnas.Columns.Remove("NUMERIC_PRECISION")
                        ClavesDeColumnas.Columns.Remove("NUMERIC_SCALE")
                        ClavesDeColumnas.Columns.Remove("DATETIME_PRECISION")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_SET_CATALOG")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_SET_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_SET_NAME")
                        ClavesDeColumnas.Columns.Remove("COLLATION_CATALOG")
                        ClavesDeColumnas.Columns.Remove("COLLATION_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("COLLATION_NAME")
                        ClavesDeColumnas.Columns.Remove("DOMAIN_CATALOG")
                        ClavesDeColumnas.Columns.Remove("DOMAIN_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("DOMAIN_NAME")
                        ClavesDeColumnas.Columns.Remove("DESCRIPTION")
                        ClavesDeColumnas.Columns.Add("TIPO_DATO")
                        For I = 0 To ClavesDeColumnas.Rows.Count - 1
                            ' Type code 130 becomes CHAR with the column's maximum length, so 250
                            ' gives CHAR(250). Code 3 becomes INT, and any other code leaves
                            ' TIPO_DATO empty.
                            If ClavesDeColumnas.Rows(I)("DATA_TYPE") = "130" Then
                                ClavesDeColumnas.Rows(I)("TIPO_DATO") = "CHAR(" & ClavesDeColumnas.Rows(I)("CHARACTER_MAXIMUM_LENGTH") & ")"
                            ElseIf ClavesDeColumnas.Rows(I)("DATA_TYPE") = "3" Then
                                ClavesDeColumnas.Rows(I)("TIPO_DATO") = "INT"
                            End If
                        Next
                        Return ClavesDeColumnas
                    Catch ex As Exception
                        If MsgBoxesAccess Then
                            MsgBox(ex.Message)
                        End If
                        If Cerrar Then
                            CerrarConexion()
                        End If
                        Return Nothing
                    End Try
                Else
                    Try
                        Cerrar = ConexionAbierta = False
                        If Cerrar Then
                            AbrirConexion(Conexion)
                        End If
                        ClavesDeColumnas = DBconect.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, Tabla, Nothing})
                        If Cerrar Then
                            CerrarConexion()
                        End If
                        ClavesDeColumnas.Columns.Remove("TABLE_CATALOG")
                        ClavesDeColumnas.Columns.Remove("TABLE_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("TABLE_NAME")
                        ClavesDeColumnas.Columns.Remove("COLUMN_GUID")
                        ClavesDeColumnas.Columns.Remove("COLUMN_PROPID")
                        ClavesDeColumnas.Columns.Remove("ORDINAL_POSITION")
                        ClavesDeColumnas.Columns.Remove("COLUMN_HASDEFAULT")
                        ClavesDeColumnas.Columns.Remove("COLUMN_DEFAULT")
                        ClavesDeColumnas.Columns.Remove("COLUMN_FLAGS")
                        ClavesDeColumnas.Columns.Remove("IS_NULLABLE")
                        ClavesDeColumnas.Columns.Remove("TYPE_GUID")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_OCTET_LENGTH")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_MAXIMUM_LENGTH")
                        ClavesDeColumnas.Columns.Remove("NUMERIC_PRECISION")
                        ClavesDeColumnas.Columns.Remove("NUMERIC_SCALE")
                        ClavesDeColumnas.Columns.Remove("DATETIME_PRECISION")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_SET_CATALOG")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_SET_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("CHARACTER_SET_NAME")
                        ClavesDeColumnas.Columns.Remove("COLLATION_CATALOG")
                        ClavesDeColumnas.Columns.Remove("COLLATION_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("COLLATION_NAME")
                        ClavesDeColumnas.Columns.Remove("DOMAIN_CATALOG")
                        ClavesDeColumnas.Columns.Remove("DOMAIN_SCHEMA")
                        ClavesDeColumnas.Columns.Remove("DOMAIN_NAME")
                        ClavesDeColumnas.Columns.Remove("DESCRIPTION")
                        ClavesDeColumnas.Columns.Remove("DATA_TYPE")
                        Return ClavesDeColumnas
                    Catch ex As Exception
                        If MsgBoxesAccess Then
                            MsgBox(ex.Message)
                        End If
                        If Cerrar Then
                            CerrarConexion()
                        End If
                        Return Nothing
                    End Try
                End If
            End If
            ' Only registry mode gets here, because every schema-mode branch returns. TablaId
            ' looks the table up by name alone, not by DATABASE_ID, and both IDs are quoted and
            ' matched with LIKE.
            If Detalle = True Then
                ClavesDeColumnas = QueryExe(Conexion, "SELECT CAMPO_NOMBRE,CAMPO_TIPO,DATABASE_ID,TABLA_ID FROM DATABASE_CAMPOS WHERE TABLA_ID LIKE '" & TablaId(Conexion, Tabla) & "' AND DATABASE_ID LIKE'" & StructureV10 & "' ORDER BY CAMPO_NOMBRE")
            Else
                ClavesDeColumnas = QueryExe(Conexion, "SELECT CAMPO_NOMBRE,DATABASE_ID,TABLA_ID FROM DATABASE_CAMPOS WHERE TABLA_ID LIKE '" & TablaId(Conexion, Tabla) & "' AND DATABASE_ID LIKE'" & StructureV10 & "' ORDER BY CAMPO_NOMBRE")
            End If
            Return ClavesDeColumnas
        Catch ex As Exception
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads the primary key columns of all tables. With Detalle it leaves TABLE_NAME, COLUMN_NAME
    ''' and PK_NAME; without it, only COLUMN_NAME.
    ''' </summary>
    Public Function ListaLlaves(ByVal Conexion As String, ByVal Detalle As Boolean, Optional StructureV10 As Integer = 0) As DataTable
        Dim ClavesDeColumnas As DataTable
        Dim Cerrar As Boolean = False
        Try
            Cerrar = ConexionAbierta = False
            If Cerrar Then
                AbrirConexion(Conexion)
            End If
            ClavesDeColumnas = DBconect.GetOleDbSchemaTable(OleDbSchemaGuid.Primary_Keys, New Object() {Nothing, Nothing, Nothing})
            If Cerrar Then
                CerrarConexion()
            End If
            If Detalle = True Then
                ClavesDeColumnas.Columns.Remove("TABLE_CATALOG")
                ClavesDeColumnas.Columns.Remove("TABLE_SCHEMA")
                ClavesDeColumnas.Columns.Remove("COLUMN_GUID")
                ClavesDeColumnas.Columns.Remove("COLUMN_PROPID")
                ClavesDeColumnas.Columns.Remove("ORDINAL")
            Else
                ClavesDeColumnas.Columns.Remove("TABLE_CATALOG")
                ClavesDeColumnas.Columns.Remove("TABLE_SCHEMA")
                ClavesDeColumnas.Columns.Remove("TABLE_NAME")
                ClavesDeColumnas.Columns.Remove("COLUMN_GUID")
                ClavesDeColumnas.Columns.Remove("COLUMN_PROPID")
                ClavesDeColumnas.Columns.Remove("ORDINAL")
                ClavesDeColumnas.Columns.Remove("PK_NAME")
            End If
            Return ClavesDeColumnas
        Catch ex As Exception
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            Try
                If Cerrar Then
                    CerrarConexion()
                End If
            Catch ex2 As Exception
                If MsgBoxesAccess Then
                    MsgBox(ex2.Message)
                End If
            End Try
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns, as an untyped value, the TABLA_ID of the first DATABASE_TABLAS row whose name
    ''' matches Tabla via LIKE, regardless of DATABASE_ID. No match or a failed query makes Rows(0)
    ''' throw, and the Catch returns Nothing.
    ''' </summary>
    Public Function TablaId(ByVal Conexion As String, ByVal Tabla As String)
        Dim ID_Tabla As DataTable
        'Buscar si el nombre de la Tabla Existe
        Try
            ID_Tabla = QueryExe(Conexion, "SELECT TABLA_ID,TABLA_NOMBRE FROM DATABASE_TABLAS WHERE TABLA_NOMBRE LIKE '" & Replace(Tabla, "'", "''") & "'")
            Return ID_Tabla.Rows(0)(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns CAMPO_ID for a field name within the table found by TablaId and the given
    ''' DATABASE_ID. It returns Nothing when no row matches or the query fails.
    ''' </summary>
    Public Function CampoId(ByVal Conexion As String, ByVal CampoNombre As String, ByVal Tabla As String, Optional StructureV10 As Integer = 0)
        'Buscar si el nombre del Campo Existe
        Try
            Dim ID_Campo As DataTable = QueryExe(Conexion, "SELECT CAMPO_ID,DATABASE_ID,TABLA_ID,CAMPO_NOMBRE FROM DATABASE_CAMPOS WHERE DATABASE_ID LIKE '" & StructureV10 & "' AND TABLA_ID LIKE'" & TablaId(Conexion, Tabla) & "' AND CAMPO_NOMBRE LIKE'" & Replace(CampoNombre, "'", "''") & "' ORDER BY CAMPO_NOMBRE")
            Return ID_Campo.Rows(0)(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Runs any SQL text through an OleDbDataAdapter. For SELECT the rows fill the table. For DDL
    ''' and other statements, Fill only executes the command and leaves the table empty, which is
    ''' why callers treat any non-Nothing result as success and Nothing as failure.
    ''' </summary>
    Public Function QueryExe(ByVal Conexion As String, ByVal Comandos As String) As DataTable
        Dim ResultadoSentencia As New DataTable
        Dim Cerrar As Boolean = False
        Try
            Cerrar = ConexionAbierta = False
            If Cerrar Then
                AbrirConexion(Conexion)
            End If
            ' The adapter uses the shared DBconect, so a connection the caller opened is reused
            ' and left open.
            Dim DBDataAdapter As New OleDbDataAdapter(Comandos, DBconect)
            DBDataAdapter.Fill(ResultadoSentencia)
            If Cerrar Then
                CerrarConexion()
            End If
            Return ResultadoSentencia
        Catch ex As Exception
            ' The connection is closed before the message box, so it is not held open while the
            ' error is shown.
            If Cerrar Then
                CerrarConexion()
            End If
            If MsgBoxesAccess Then
                MsgBox(ex.Message)
            End If
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Extracts the text between "Source=" and the next ";" with the helper, then passes it to
    ''' FileNameAccess.
    ''' </summary>
    Public Function DB(ByVal Conexion As String) As String
        Return AccessHerramientas.FileNameAccess(AccessHerramientas.BusPalyDevPalSigcomTopeAccess(Conexion, "Source=", ";"c))
    End Function
    Public Function User(ByVal Conexion As String) As String
        Return AccessHerramientas.BusPalyDevPalSigcomTopeAccess(Conexion, "User Id=", ";"c)
    End Function
    ''' <summary>
    ''' A ";" is appended because Conexion writes Password last without a terminator, so the
    ''' delimiter handed to the helper still follows the value.
    ''' </summary>
    Public Function Password(ByVal Conexion As String)
        Return AccessHerramientas.BusPalyDevPalSigcomTopeAccess(Conexion & ";", "Password=", ";"c)
    End Function
    ''' <summary>
    ''' Builds a Jet 4.0 OLE DB connection string with Data Source, User Id and Password in that
    ''' order, which DB, User and Password read back. Example: ("db.mdb","u","p") gives
    ''' Provider=Microsoft.Jet.OLEDB.4.0;Data Source=db.mdb;User Id=u;Password=p.
    ''' </summary>
    Public Function Conexion(ByVal DataBaseDataSource As String, ByVal Usuario As String, ByVal Password As String) As String
        Dim Cnx As String

        Cnx = "Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=" & DataBaseDataSource & ";" & _
            "User Id=" & Usuario & ";" _
            & "Password=" & Password
        Return Cnx
    End Function
    ''' <summary>
    ''' Points the shared connection at Conexion and opens it, setting ConexionAbierta on success.
    ''' Errors are always shown, independent of MsgBoxesAccess, and leave the flag False. The
    ''' untyped result is True or False.
    ''' </summary>
    Public Function AbrirConexion(ByVal Conexion As String)
        Try
            DBconect.ConnectionString = Conexion
            DBconect.Open()
            ConexionAbierta = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            ConexionAbierta = False
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Closes the shared connection and clears ConexionAbierta. If Close throws, the flag stays
    ''' True, so the helpers will treat the connection as already open and not open it again.
    ''' </summary>
    Public Function CerrarConexion()
        Try
            DBconect.Close()
            ConexionAbierta = False
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            ConexionAbierta = True
            Return False
        End Try
    End Function
End Class
