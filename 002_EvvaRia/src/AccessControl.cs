/*
 * Manages one file database through a single shared OleDbConnection: it checks for tables, columns
 * and primary keys, creates, copies, renames and drops tables and columns, and inserts, updates,
 * deletes and counts rows by building SQL text. Most operations first derive the database name
 * from the connection string with Access_DB, and return a failure value when that name is empty.
 * The table and column checks open the connection through Access_AbrirConexion when
 * Access_ConexionAbierta is false and leave it open. Access_QueryExe runs each statement through a
 * data adapter and closes the connection afterwards, so the flag has to stay in step with the
 * connection's real state. A statement succeeds when it returns a non-null DataTable; a failure
 * either throws or comes back as null, depending on MsgBoxesAccess.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Data.OleDb;
using System.Data;
using System.Globalization;

namespace EvvaRia
{
    public class AccessControl
    {
        #region Variables
        public int ContadorAccess = 0;
        /// <summary>
        /// When true, Access_QueryExe rethrows a failed statement as a new Exception; when false,
        /// it returns null, which is what the bool-returning methods test for. Methods without
        /// their own try block, such as Access_CrearTabla and Access_BorrarTabla, then let that
        /// exception reach the caller. Access_InsertInTabla and the other try-wrapped methods turn
        /// it into false.
        /// </summary>
        public bool MsgBoxesAccess = true;
        public bool LoggesAccess = false;
        /// <summary>
        /// A single connection is reused by every method. While it is open, calls that pass a
        /// different connection string still run against the database it was opened on, because
        /// nothing reopens it until it is closed.
        /// </summary>
        public OleDbConnection DBconect = new OleDbConnection();
        /// <summary>
        /// Tracks whether DBconect was opened by Access_AbrirConexion. DBconect.Open and
        /// DBconect.Close are called only in the two methods that set this flag, and the checks
        /// read the flag instead of the connection's State.
        /// </summary>
        public bool  Access_ConexionAbierta = false;


        #endregion Variables

        #region GESTION 
        /*_________________________________________________________________________________________________________________*/
        /*///////////////////////////////////////// [GESTION DE BASE DE DATOS] ////////////////////////////////////////////*/
        /*_________________________________________________________________________________________________________________*/
        public bool Access_CrearTabla(string Conexion, string Tabla, string[] Campos_y_Tipo, string ClavePrimaria)
        {
            // Returns false without running SQL when the table already exists. Otherwise it builds
            // the column list from Campos_y_Tipo, which needs at least one entry because element 0
            // is read directly. Example: Tabla T, {"Id INTEGER","Nombre TEXT(50)"} and key Id give
            // CREATE TABLE T(Id INTEGER,Nombre TEXT(50),PRIMARY KEY(Id)).
            if (Access_TablaExiste(Conexion, Tabla))
                return false;
            // A null key is treated like an empty one, so the PRIMARY KEY clause is left out.
            if (ClavePrimaria == null)
                ClavePrimaria = "";
            string comm = "(" + Campos_y_Tipo[0];
            for (int x = 1; x < Campos_y_Tipo.Length; x++)
                comm += "," + Campos_y_Tipo[x];
            if (ClavePrimaria.Equals(string.Empty))
                comm += ")";
            else
                comm += ",PRIMARY KEY(" + ClavePrimaria + "))";
            // A CREATE statement fills an empty but non-null table on success, so existence is
            // checked again to confirm that the table was really made.
            if (Access_QueryExe(Conexion, "CREATE TABLE " + Tabla + comm) != null)
            {
                if (Access_TablaExiste(Conexion, Tabla))
                    return true;
                else
                    return false;
            }
            return false;
        }

        public bool Access_BorrarTabla(string Conexion, string Tabla)
        {
            // Dropping a missing table returns false before any SQL runs. A null from
            // Access_QueryExe, which happens only when MsgBoxesAccess is false, also means
            // failure.
            if (!Access_TablaExiste(Conexion, Tabla))
                return false;
            string comm = "DROP TABLE " + Tabla;
            if (Access_QueryExe(Conexion, comm) == null)
                return false;
            return true;
        }

        public bool Access_CopiarTabla(string Conexion, string TablaFuente, string TablaCopia)
        {
            // Refuses to overwrite an existing target and needs the source to exist. SELECT ...
            // INTO then creates TablaCopia and fills it with every row of TablaFuente in one
            // statement.
            if (Access_TablaExiste(Conexion, TablaCopia))
                return false;
            if (!Access_TablaExiste(Conexion, TablaFuente))
                return false;
            if (Access_QueryExe(Conexion, "SELECT * INTO " + TablaCopia + " FROM " + TablaFuente) == null)
                return false;
            return true;
        }

        public bool Access_AgregarCampoInTabla(string Conexion, string Tabla, string CampoName, string TipoDato)
        {
            if (!Access_TablaExiste(Conexion, Tabla))
                return false;
            // TipoDato is pasted after the column name as it stands, so it must be SQL type text
            // such as TEXT(50) or INTEGER.
            if (Access_QueryExe(Conexion, "ALTER TABLE " + Tabla + " ADD " + CampoName + " " + TipoDato) == null)
                return false;
            return true;
        }

        public bool Access_RenombrarTabla(string Conexion, string Tabla, string NewTablaName)
        {
            if (!Access_TablaExiste(Conexion, Tabla))
                return false;
            // Renames by copying and then dropping. Access_CopiarTabla makes the new table and
            // fails if NewTablaName exists; only after that is the original dropped. If the drop
            // fails, the method returns false even though both tables now exist.
            if (Access_CopiarTabla(Conexion, Tabla, NewTablaName))
            {
                if (Access_BorrarTabla(Conexion, Tabla))
                    return true;
                else
                    return false;
            }
            return false;
        }

        public bool Access_CopiarCampoInTabla(string Conexion, string Tabla, string CampoFuente, string CampoCopia, string TipoDato)
        {
            // The target column must not exist yet. It is added with TipoDato and then filled by
            // one UPDATE with no WHERE, so every row gets CampoCopia set from CampoFuente.
            if (Access_CampoExiste(Conexion, Tabla, CampoCopia))
                return false;
            if (Access_AgregarCampoInTabla(Conexion, Tabla, CampoCopia, TipoDato))
            {
                if (Access_QueryExe(Conexion, "UPDATE " + Tabla + " SET " + CampoCopia + " = " + CampoFuente) == null)
                    return false;
                return true;
            }
            else
                return false;
        }

        public bool Access_RenombrarCampoInTabla(string Conexion, string Tabla, string CampoName, string NewCampoName, string TipoDato)
        {
            // Uses the same copy-then-drop pattern as Access_RenombrarTabla, but for a column: the
            // values are copied into NewCampoName, then CampoName is dropped. False from either
            // step gives false.
            if (Access_CopiarCampoInTabla(Conexion, Tabla, CampoName, NewCampoName, TipoDato))
            {
                if (Access_BorrarCampoInTabla(Conexion, Tabla, CampoName))
                    return true;
                else
                    return false;
            }
            return false;
        }

        public bool Access_BorrarCampoInTabla(string Conexion, string Tabla, string Campo)
        {
            if (!Access_TablaExiste(Conexion, Tabla))
                return false;
            // Drops a column only when Access_CampoExiste finds it in that table; anything else
            // returns false without running SQL.
            if (Access_CampoExiste(Conexion, Tabla, Campo))
            {
                if (Access_QueryExe(Conexion, "ALTER TABLE " + Tabla + " DROP " + Campo) == null)
                    return false;
                return true;
            }
            return false;
        }

        public bool Access_InsertInTabla(string Conexion, string Tabla, string[] Campos, string[] Tipo, string[] Valores)
        {
            if (!Access_TablaExiste(Conexion, Tabla))
                return false;
            try
            {
                string comm = "INSERT INTO " + Tabla + "(";
                string comm1 = "";
                string comm2 = "";
                // Campos, Tipo and Valores are parallel arrays read by the same index. If Tipo or
                // Valores is shorter, or a type name has fewer than three characters, the
                // exception is caught and the method returns false. Valores is rewritten in place,
                // so afterwards the caller's array holds the quoted values.
                for (int x = 0; x < Campos.Length; x++)
                {
                    // Any type that starts with INT, such as INT or INTEGER, is written without
                    // quotes and must parse as a whole number. A null value is first replaced by
                    // -1, so a null integer is stored as -1 rather than rejected.
                    if (Tipo[x].ToUpper().Substring(0, 3) == "INT")
                    {
                        if (Valores[x] == null)
                        {
                            Valores[x] = "-1";
                        }
                        if (!Access_EsEntero(Valores[x]))
                            return false;
                    }
                    else if (Tipo[x].ToUpper().StartsWith("DATE", StringComparison.Ordinal))
                    {
                        // A date value is quoted like text, and then its "p. m." and "a. m."
                        // markers are shortened. Example: 3:15:00 p. m. becomes '3:15:00 pm'.
                        Valores[x] = "'" + (Valores[x] ?? "").Replace("'", "''") + "'";
                        Valores[x] = Valores[x].Replace("p. m.", "pm");
                        Valores[x] = Valores[x].Replace("a. m.", "am");
                    }
                    else
                    {
                        // Text values have their single quotes doubled and are then wrapped in
                        // quotes, so it's becomes 'it''s'; null becomes ''.
                        Valores[x] = "'" + (Valores[x] ?? "").Replace("'", "''") + "'";
                    }

                    comm1 += Campos[x] + ",";
                    comm2 += Valores[x] + ",";
                }
                // Both lists end with a trailing comma, which is cut here; with an empty Campos
                // the cut throws and the method returns false. Example: Campos {"A","B"}, types
                // INT and TEXT, and values {"1","x"} give INSERT INTO T(A,B) VALUES(1,'x').
                comm1 = comm1.Substring(0, comm1.Length - 1) + ") VALUES(";
                comm2 = comm2.Substring(0, comm2.Length - 1) + ")";
                comm += comm1 + comm2;
                if (Access_QueryExe(Conexion, comm) == null)
                    return false;
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public bool Access_UpdateInTabla(string Conexion, string Tabla, string[] Campos, string[] Tipo, string[] Valores, string Llave)
        {
            // Llave is a raw WHERE condition such as Id=5, not a value. An empty one is refused,
            // so this method never issues an UPDATE without a WHERE clause.
            if (Llave.Equals(string.Empty))
                return false;
            if (!Access_TablaExiste(Conexion, Tabla))
                return false;
            try
            {
                string comm = "UPDATE " + Tabla + " SET ";
                string comm1 = "";
                DataTable dataTable = new DataTable();
                for (int x = 0; x < Campos.Length; x++)
                {
                    // Handles INT, DATE and text the same way as Access_InsertInTabla, except that
                    // a null integer fails Access_EsEntero and returns false instead of becoming
                    // -1.
                    if (Tipo[x].ToUpper().Substring(0, 3) == "INT")
                    {
                        if (!Access_EsEntero(Valores[x]))
                            return false;
                    }
                    else if (Tipo[x].ToUpper().StartsWith("DATE", StringComparison.Ordinal))
                    {
                        Valores[x] = "'" + (Valores[x] ?? "").Replace("'", "''") + "'";
                        Valores[x] = Valores[x].Replace("p. m.", "pm");
                        Valores[x] = Valores[x].Replace("a. m.", "am");
                    }
                    else
                    {
                        Valores[x] = "'" + (Valores[x] ?? "").Replace("'", "''") + "'";
                    }
                    comm1 = comm1 + Campos[x] + "=" + Valores[x] + ",";
                }
                // Drops the trailing comma. Example: Campos {"Nombre","Edad"}, types TEXT and
                // INTEGER, values {"abc","30"} and Llave Id=5 give UPDATE T SET
                // Nombre='abc',Edad=30 WHERE Id=5.
                comm1 = comm1.Substring(0, comm1.Length - 1);
                dataTable = Access_QueryExe(Conexion, "SELECT * FROM " + Tabla);
                comm1 = comm1 + " WHERE " + Llave;
                comm += comm1;
                dataTable = Access_QueryExe(Conexion, comm);
                if (dataTable == null)
                    return false;
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public object Access_DeleteInTabla(string Conexion, string Tabla, string CampoLlave, string TipoLlave, string ValorLlave)
        {
            // Builds DELETE FROM Tabla WHERE CampoLlave=value and returns the result as a boxed
            // bool. An empty key column name or a missing table returns false before any SQL runs.
            if (CampoLlave.Equals(string.Empty))
                return false;
            if (!Access_TablaExiste(Conexion, Tabla))
                return false;
            try
            {
                string comm = "DELETE FROM " + Tabla + " WHERE " + CampoLlave + "=";
                string comm1 = "";

                // TipoLlave must equal INT exactly to take the unquoted branch. Unlike insert and
                // update, this is not a prefix test, so INTEGER falls through to the quoted
                // branch. Example: Id, INT and 7 give DELETE FROM T WHERE Id=7.
                if (TipoLlave == "INT")
                {
                    if (!Access_EsEntero(ValorLlave))
                        return false;
                }
                else if (TipoLlave == "DATE")
                {
                    ValorLlave = "'" + (ValorLlave ?? "").Replace("'", "''") + "'";
                }
                else
                {
                    ValorLlave = "'" + (ValorLlave ?? "").Replace("'", "''") + "'";
                }
                comm1 += ValorLlave;

                comm += comm1;
                DataTable dataTable = Access_QueryExe(Conexion, comm);
                if (dataTable == null)
                    return false;
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        private static bool Access_EsEntero(string Valor)
        {
            long numero;
            // Accepts anything long.TryParse reads with the invariant culture and the Integer
            // style, which allows an optional sign and surrounding white space. So " -12 " passes,
            // while "12.0", "1,000" and null fail.
            return Valor != null && long.TryParse(Valor, NumberStyles.Integer, CultureInfo.InvariantCulture, out numero);
        }

        public int Access_CountRegistros(string Conexion, string Tabla)
        {
            // Returns 0 when the table is missing and also when the query fails, so 0 does not by
            // itself mean an empty table.
            if (Access_DB(Conexion).Equals(string.Empty))
                return 0;
            if (!Access_TablaExiste(Conexion, Tabla))
                return 0;
            try
            {
                string sql = "SELECT COUNT(*) AS TOTAL FROM " + Tabla;
                DataTable table = Access_QueryExe(Conexion, sql);
                // COUNT(*) yields one row with one column, which is read at [0][0].
                return Convert.ToInt32(table.Rows[0][0]);
            }
            catch
            {
                return 0;
            }
        }
        #endregion Gestion

        #region FUNCIONES ACCESS

        /*_________________________________________________________________________________________________________________*/
        /*///////////////////////////////////////// [BUSQUEDA DE TABLAS] //////////////////////////////////////////////////*/
        /*_________________________________________________________________________________________________________________*/
        /// <summary>
        /// Busca y verifica si una Tabla existe en una Base de Datos
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <param name="Tabla">Nombre de la Tabla a buscar</param>
        /// <returns></returns>
        internal bool Access_TablaExiste(string Conexion, string Tabla)
        {
            // An empty Access_DB result means the connection string has no Data Source ending in a
            // file name with an extension; that case is treated as no table.
            if (Access_DB(Conexion).Equals(string.Empty))
                return false;
            // Opens the shared connection if needed and, unlike Access_QueryExe, leaves it open
            // afterwards, so Access_ConexionAbierta stays true for the next call.
            if (!Access_ConexionAbierta)
                Access_AbrirConexion(Conexion);
            if (Access_ConexionAbierta)
            {
                // Column 2 of the Tables schema rows is TABLE_NAME. The match uses object Equals
                // on strings, so it is case-sensitive.
                DataTable tablas = DBconect.GetSchema("Tables", new String[] { null, null, null, "Table" });
                foreach (DataRow row in tablas.Rows)
                    if (row.ItemArray[2].Equals(Tabla))
                        return true;
                return false;
            }
            else
                return false;
        }

        /// <summary>
        /// Busca y verifica se un campo existe en una tabla
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <param name="Tabla">Nombre de la Tabla a buscar</param>
        /// <param name="Campo">Nombre del Campo a buscar</param>
        /// <returns></returns>
        public bool Access_CampoExiste(string Conexion, string Tabla, string Campo)
        {
            if (Access_DB(Conexion).Equals(string.Empty))
                return false;
            if (!Access_ConexionAbierta)
                Access_AbrirConexion(Conexion);
            if (Access_ConexionAbierta)
            {
                DataRow[] filas;
                // The Columns schema lists the columns of every table. Select filters it by table
                // and column name, with single quotes doubled so that names containing one still
                // match. DataTable.Select follows the table's CaseSensitive setting, which is
                // false by default.
                DataTable tabla = DBconect.GetSchema("Columns");
                filas = tabla.Select("TABLE_NAME='" + (Tabla ?? "").Replace("'", "''") + "' AND COLUMN_NAME='" + (Campo ?? "").Replace("'", "''") + "'");
                if (filas.Length > 0)
                    return true;
                else
                    return false;
            }
            else
                return false;
        }

        /// <summary>
        /// Comprueba si una Llave Principal existe
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <param name="Llave">Llave principal</param>
        /// <returns></returns>
        public bool Access_LlaveExiste(string Conexion, string Llave)
        {
            if (Access_DB(Conexion).Equals(string.Empty))
                return false;
            if (!Access_ConexionAbierta)
                Access_AbrirConexion(Conexion);
            if (Access_ConexionAbierta)
            {
                try
                {
                    bool Llave_Existe = false;
                    DataTable Table = DBconect.GetOleDbSchemaTable(OleDbSchemaGuid.Primary_Keys, new object[] { null, null, null });
                    for (int i = 0; i < Table.Rows.Count; i++)
                    {
                        // Column 3 of the Primary_Keys schema is COLUMN_NAME, so Llave is
                        // compared, ignoring case, with the key columns of all tables rather than
                        // with a constraint name or a single table. The loop continues after a
                        // match, and the result is true if any row matched.
                        if (Table.Rows[i][3].ToString().ToUpper() == Llave.ToUpper())
                            Llave_Existe = true;
                    }
                    // Unlike the table and column checks, this method closes the connection before
                    // returning, on both the success and the error path.
                    Access_CerrarConexion();
                    return Llave_Existe;
                }
                catch (Exception)
                {
                    Access_CerrarConexion();
                    return false;
                }
            }
            else
                return false;
        }
        
        /// <summary>
        /// Verifica si un valor dado existe en una columna
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion</param>
        /// <param name="Tabla">Nombre de la Tabla a buscar</param>
        /// <param name="Campo">Nombre del campo a buscar</param>
        /// <param name="Valor">Valor a buscar en el campo</param>
        /// <param name="Unico">Clausula para retornar verdadero si solo existe una</param>
        /// <returns></returns>
        public bool Access_ValorCeldaExiste(string Conexion, string Tabla, string Campo, string Valor, bool Unico)
        {
            DataTable tabla;
            bool Existe = false;
            try
            {
                if (Access_TablaExiste(Conexion, Tabla))
                {
                    if (Access_CampoExiste(Conexion, Tabla, Campo))
                    {
                        // Valor is used as a LIKE pattern with its single quotes doubled, so any
                        // wildcard characters in it match many values. The table and column are
                        // checked first, so a missing one returns false rather than raising a SQL
                        // error.
                        tabla = Access_QueryExe(Conexion, "SELECT " + Campo + " FROM " + Tabla + " WHERE " + Campo + " LIKE '" + (Valor ?? "").Replace("'", "''") + "' ORDER BY " + Campo);
                        if (tabla.Rows.Count < 1)
                        {
                            return false;
                        }
                        else if (tabla.Rows.Count == 1)
                        {
                            Existe = true;
                        }
                        else
                        {
                            Existe = false;
                        }
                        // With Unico true, the result is true only when exactly one row matches;
                        // without it, any match counts. Example: if two rows match, Unico true
                        // gives false and Unico false gives true.
                        if (Unico)
                        {
                            return Existe;
                        }
                        else
                        {
                            return true;
                        }
                    }
                    else
                        return false;
                }
                else
                    return false;
            }
            catch (Exception)
            {
                // Any failure ends here as false, including a null result from Access_QueryExe
                // when MsgBoxesAccess is false.
                return false;
            }
        }


        /// <summary>
        /// Devuelve un arreglo con todas las Tablas de una Base de Datos
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <returns></returns>
        public Array Access_ListaTablas(string Conexion)
        {
            // Returns an empty string array when there is no database name or the connection
            // cannot be opened. Otherwise it returns an object array of TABLE_NAME values in
            // schema order.
            if (Access_DB(Conexion).Equals(string.Empty))
                return new string[0];
            if (!Access_ConexionAbierta)
                Access_AbrirConexion(Conexion);
            if (Access_ConexionAbierta)
            {
                ArrayList Tablas_Encontradas = new ArrayList();
                DataTable tablas = DBconect.GetSchema("Tables", new String[] { null, null, null, "Table" });
                if (tablas.Rows.Count > 0)
                {
                    foreach (DataRow row in tablas.Rows)
                        Tablas_Encontradas.Add(row.ItemArray[2]);
                }
                return Tablas_Encontradas.ToArray();
            }
            else
                return new string[0];
        }

        /// <summary>
        /// Devuelve una tabla con todas las Llaves Principales de una Base de Datos
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// /// <param name="Detalle">Si es true devuelve Tabla y Clave, Si es false devuelve solo clave</param>
        /// <returns></returns>
        public DataTable Access_ListaLlaves(string Conexion,bool Detalle)
        {
            DataTable Tabla;
            try
            {
                if (!Access_ConexionAbierta)
                    Access_AbrirConexion(Conexion);
                // The Primary_Keys schema has the columns TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME,
                // COLUMN_NAME, COLUMN_GUID, COLUMN_PROPID, ORDINAL and PK_NAME. With Detalle true,
                // the trimming below keeps TABLE_NAME, COLUMN_NAME and PK_NAME; with false, it
                // keeps only COLUMN_NAME.
                Tabla = DBconect.GetOleDbSchemaTable(OleDbSchemaGuid.Primary_Keys, new object[] { null, null, null });
                if (!Access_ConexionAbierta)
                    Access_CerrarConexion();

                if (Detalle)
                {
                    Tabla.Columns.Remove("TABLE_CATALOG");
                    Tabla.Columns.Remove("TABLE_SCHEMA");
                    Tabla.Columns.Remove("COLUMN_GUID");
                    Tabla.Columns.Remove("COLUMN_PROPID");
                    Tabla.Columns.Remove("ORDINAL");
                }
                else
                {
                    Tabla.Columns.Remove("TABLE_CATALOG");
                    Tabla.Columns.Remove("TABLE_SCHEMA");
                    Tabla.Columns.Remove("TABLE_NAME");
                    Tabla.Columns.Remove("COLUMN_GUID");
                    Tabla.Columns.Remove("COLUMN_PROPID");
                    Tabla.Columns.Remove("ORDINAL");
                    Tabla.Columns.Remove("PK_NAME");
                        
                }

                return Tabla;
            }
            catch (Exception)
            {
                // Any failure returns null, including a column that is missing during the
                // removals.
                if (!Access_ConexionAbierta)
                    Access_CerrarConexion();
                return null;
            }
        }

        /*_________________________________________________________________________________________________________________*/
        /*/////////////////////////////////// [EJECUCION SENTENCIAS SQL] //////////////////////////////////////////////////*/
        /*_________________________________________________________________________________________________________________*/
        /// <summary>
        /// Ejecuta una sentencia SQL
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <param name="Comandos">Comandos SQL</param>
        /// <returns></returns>
        public DataTable Access_QueryExe(string Conexion, string Comandos)
        {
            // An empty connection string returns null before any work. Otherwise the adapter runs
            // Comandos on the shared connection. For a statement that returns no rows, Fill still
            // succeeds with an empty table, which callers read as success.
            if (Conexion.Equals(string.Empty))
                return null;
            try
            {
                if (!Access_ConexionAbierta)
                    Access_AbrirConexion(Conexion);
                DataTable tabla = new DataTable();
                OleDbDataAdapter adapter = new OleDbDataAdapter(Comandos, DBconect);
                adapter.Fill(tabla);
                // The connection is closed after each statement, so a following schema check has
                // to reopen it.
                if(Access_ConexionAbierta)
                    Access_CerrarConexion();
                return tabla;
            }
            catch (Exception ex)
            {
                if (Access_ConexionAbierta)
                    Access_CerrarConexion();
                // With MsgBoxesAccess true, the error is rethrown as a plain Exception holding
                // only the original message; the original exception type and stack trace are not
                // kept.
                if (MsgBoxesAccess)
                    throw new Exception(ex.Message);
                else
                    return null;
            }
        }

        /// <summary>
        /// Devuelve el nombre de la Base de Datos
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <returns></returns>
        public string Access_DB(string Conexion)
        {
            // Takes the text between "Source=" and the next ';', then reduces it to the file name
            // without extension. Example: ...;Data Source=C:\Datos\base.accdb;User Id=;Password=
            // gives C:\Datos\base.accdb, then base. If no ';' follows the path, or the file has no
            // extension, the result is empty, and most methods treat that as no database.
            return FileNameAccess(BusPalyDevPalSigcomTopeAccess(Conexion, "Source=", ';'));
        }

        /// <summary>
        /// Devuelve el nombre de usuario
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <returns></returns>
        public string Access_User(string Conexion)
        {
            // In strings from Access_Conexion, User Id is followed by ';', so it is found
            // directly; an empty value gives an empty string.
            return BusPalyDevPalSigcomTopeAccess(Conexion, "User Id=", ';');
        }

        /// <summary>
        /// Devulve la clave de usuario
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <returns></returns>
        public object Access_Password(string Conexion)
        {
            // In strings from Access_Conexion, Password is the last key and has no ';' after it,
            // so one is appended; without it, the search for the terminator would fail and the
            // result would be empty.
            return BusPalyDevPalSigcomTopeAccess(Conexion + ";", "Password=", ';');
        }
        #endregion FUNCIONES ACCESS

        #region CONEXIONES
        /*_________________________________________________________________________________________________________________*/
        /* ///////////////////////////////////////////// [CONEXIONES] //////////////////////////////////////////////////////*/
        /*_________________________________________________________________________________________________________________*/

        /// <summary>
        /// Devuelve una cadena de conexion a Microsoft Access
        /// </summary>
        /// <param name="DataBaseDataSource">Direcion a la base de datos</param>
        /// <param name="Usuario">Nombre de la cuenta de usuario</param>
        /// <param name="Password">Contraseña de cuenta de usuario</param>
        /// <returns></returns>
        public string Access_Conexion(string DataBaseDataSource, string Usuario = "", string Password = "")
        {
            string Conexion;
            // Values are pasted in without changes, so a ';' inside the path or user name ends
            // that value early when BusPalyDevPalSigcomTopeAccess reads it back. Example: a source
            // of C:\Datos\base.accdb gives the provider part followed by ;Data
            // Source=C:\Datos\base.accdb;User Id=;Password=.
            Conexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + DataBaseDataSource + ";User Id=" + Usuario + ";Password=" + Password;
            return Conexion;
        }

        /// <summary>
        /// Abre una conexion a Microsoft Access
        /// </summary>
        /// <param name="Conexion">Cadena de Conexion OleDB</param>
        /// <returns></returns>
        public bool Access_AbrirConexion(string Conexion)
        {
            try
            {
                // Every call in this class is guarded by a false Access_ConexionAbierta. Setting
                // ConnectionString on a connection that is already open throws, which would land
                // in the catch and clear the flag even though the connection stays open.
                DBconect.ConnectionString = Conexion;
                DBconect.Open();
                Access_ConexionAbierta = true;
                return true;
            }
            catch (Exception)
            {
                // Any failure to open, including a malformed connection string, is reported only
                // as false, with the flag cleared.
                Access_ConexionAbierta = false;
                return false;
            }
        }

        /// <summary>
        /// Cierra una conexión a Microosft Access
        /// </summary>
        /// <returns></returns>
        public object Access_CerrarConexion()
        {
            try
            {
                // Clears the flag only after Close succeeds. A failure is rethrown with just its
                // message and leaves the flag as it was. Success returns a boxed true.
                DBconect.Close();
                Access_ConexionAbierta = false;
                return true;
            }
            catch (Exception ex)
            {
                throw new Exception(ex.Message);
            }
        }
        #endregion CONEXIONES

        #region FUNCIONES DE SOPORTE
        /*_________________________________________________________________________________________________________________*/
        /* ///////////////////////////////////// [FUNCIONES DE SOPORTE (recortar cadenas de forma avanzada)] ///////////////*/
        /*_________________________________________________________________________________________________________________*/
        public string BusPalyDevPalSigcomTopeAccess(string Cadena, string Palabra, char Tope)
        {
            int Capture_desde = 0;
            int Capture_Hasta = 0;
            int Delta = 0;

            if (Cadena == null || Cadena.Equals(string.Empty)) return "";
            // Scans Cadena once: when the text at x starts with Palabra, the capture begins right
            // after it, and the first Tope found from then on ends it. Example: Cadena "User
            // Id=abc;Password=", Palabra "User Id=" and Tope ';' capture from 8 to 11, giving abc.
            for (int x = 0; x < Cadena.Length; x++)
            {
                // The first-character test is a quick filter before the whole of Palabra is
                // compared, and the length guard keeps Substring inside Cadena near its end.
                if (Cadena.Substring(x, 1) == Palabra.Substring(0, 1))
                {
                    if (x + Palabra.Length <= Cadena.Length && Cadena.Substring(x, Palabra.Length) == Palabra)
                    {
                        Capture_desde = x + Palabra.Length;
                    }
                }
                // Tope characters before Palabra are ignored because Capture_desde is still 0.
                // Another occurrence of Palabra before the first Tope moves the start forward.
                if (Capture_desde != 0)
                {
                    if (Cadena[x] == Tope)
                    {
                        Capture_Hasta = x;
                        Delta = Capture_Hasta - Capture_desde;
                        break;
                    }
                }
            }
            // Returns an empty string when Palabra was never found or no Tope follows it. A match
            // with an empty value, as in "User Id=;", also gives an empty string because Delta is
            // 0.
            if (Capture_desde == 0 || Capture_Hasta == 0)
            {
                return "";
            }
            else
            {
                return Cadena.Substring(Capture_desde, Delta);
            }
        }

        /// <summary>
        /// Analiza una ruta de archivo o directorio y aisla el nombre del archivo o directorio
        /// </summary>
        /// <param name="DirFile">Ruta del archivo o directorio</param>
        /// <returns></returns>
        public string FileNameAccess(string DirFile)
        {
            string Ext = "";
            string Name = "";
            char actual = ' ';
            // The scan starts after the directory part found by DirectorioHostAccess, so dots in
            // folder names are skipped. A path starting with ftp uses '/' as its separator instead
            // of '\'.
            string o_dir = DirectorioHostAccess(DirFile);
            char Tope = '\\';
            if (DirFile.Equals(string.Empty))
                return "";
            if (DirFile.Substring(0, 3) == "ftp")
            {
                Tope = '/';
            }
            for (int x = o_dir.Length; x < DirFile.Length; x++)
            {
                // Each dot recomputes Ext and Name, so the last dot wins: for C:\x\a.b.c the
                // extension is c and the result is a.b. With no dot in the file part, the result
                // is empty.
                if (DirFile[x] == '.')
                {
                    Ext = DirFile.Substring(x + 1, DirFile.Length - x - 1);
                    int w = x;
                    // Walks back from the dot to the previous separator to find where the file
                    // name starts. Example: C:\Datos\base.accdb has its dot at 13 and its
                    // separator at 8, so Name is base.accdb; cutting the extension and the dot
                    // then gives base.
                    do
                    {
                        w--;
                        if (w == 0)
                        {
                            break;
                        }
                        actual = DirFile[w];
                    } while (actual != Tope);

                    Name = DirFile.Substring(w + 1, DirFile.Length - w - 1);
                    Name = Name.Substring(0, Name.Length - Ext.Length - 1);
                }
            }
            return Name;
        }

        /// <summary>
        /// Extrae el directorio de un archivo EJ:C:\Windows\System.bat , el resultado es: C:\Windows\
        /// </summary>
        /// <param name="DirFile">Direccion de archivo</param>
        /// <returns></returns>
        public string DirectorioHostAccess(string DirFile)
        {
            string[] p;
            Char Tope = '\\';
            string Direccion = "";
            if (DirFile.Equals(string.Empty))
                return "";
            if (DirFile.Substring(0, 3) == "ftp")
                Tope = '/';

            // Splits on the separator and rejoins every piece but the last, each followed by the
            // separator. Example: C:\Datos\base.accdb gives C:\Datos\, and a path with no
            // separator gives an empty string.
            p = DirFile.Split(Tope);
            for (int i = 0; i <= p.Length - 2; i++)
            {
                Direccion += p[i] + Tope;
            }
            return Direccion;
        }
        #endregion FUNCIONES DE SOPORTE
    }
}
