/*
 * Describes Access table layouts in memory, creates or extends the matching tables in a database
 * file, and writes single rows into them with audit columns filled in. TablesEBS keeps two views
 * of each table: a TableEBS with the field list, and a DataSet table whose one row stores the SQL
 * type text of every column, which can be saved to or loaded from XML. CrearTablas reads only that
 * DataSet, so CreaTabla or CargaScriptXml must run first. Registro and RegistroUpdate are built
 * from a TableEBS and collect values by column position or name. They are then handed to Insert or
 * Update, which stamp the audit fields and pass string arrays to AccessControl.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Forms;
using System.Data;
using System.Data.OleDb;
using System.Data.Odbc;

namespace EvvaRia
{
    /// <summary>
    /// Holds no state of its own; it only groups the schema, record and table-creation types nested
    /// in it.
    /// </summary>
    public class DbControlEBS
    {
        /// <summary>
        /// Carries the user and application id that Insert and Update write into the audit columns,
        /// and runs table creation against a database path.
        /// </summary>
        public class CreateTablesEBS
        {
            /// <summary>
            /// Written to InsertBy and LastUpdateBy by Insert, and to LastUpdateBy by Update.
            /// </summary>
            public string User;
            /// <summary>
            /// Written to InsertAppId and LastUpdateAppId by Insert, and to LastUpdateAppId by
            /// Update.
            /// </summary>
            public string AppId;

            public CreateTablesEBS(string appId, string user)
            {
                AppId = appId;
                User = user;
            }

            /// <summary>
            /// A single row to insert. Its arrays leave out RowId, so array position k matches
            /// DataTable column k+1; this relies on RowId being the first column, which the
            /// TableEBS constructor ensures.
            /// </summary>
            public class Registro
            {
                /// <summary>
                /// Row from a schema-only clone of the table; values assigned through the indexers
                /// are kept here as well as in Valores.
                /// </summary>
                DataRow Dr;  
                DataTable Dt = new DataTable();

                public string TableName;

                /// <summary>
                /// Returns the DataTable column position of CampoName by exact, case-sensitive
                /// match, or -1 when absent; position 0 is RowId.
                /// </summary>
                int IndexType(string CampoName)
                {
                    for (int c = 0; c < Dr.Table.Columns.Count; c++)
                    {
                        if (Dr.Table.Columns[c].ColumnName == CampoName)
                        {
                            return c;
                        }
                    }
                    return -1; 
                }

                /// <summary>
                /// Reads and writes by column position, where 0 is RowId and positions from 1 map
                /// to Tipos[index - 1].
                /// </summary>
                public object this[int index]
                {
                    get
                    {
                        // Position 0 has no type entry, so it falls to the default branch and
                        // returns the raw value. Type names such as "Char" or "Int" come from
                        // TipoCampoEBS.TipoDato, hence the ToUpper before matching; "Text" also
                        // reaches the default.
                        switch ((index > 0 ? Tipos[index - 1] : "").ToUpper())
                        {
                            case "CHAR":
                                return Convert.ToString(Dr[index]);
                            case "INT":
                                return Convert.ToInt32(Dr[index]);
                            case "DATE":
                                return Convert.ToDateTime(Dr[index]);
                            case "AUTOINCREMENT":
                                return Convert.ToInt32(Dr[index]);
                            case "DOUBLE":
                                return Convert.ToDouble(Dr[index]);
                            default:
                                return Dr[index];
                        }                        
                    }
                    set
                    {
                        // Writes to position 0 (RowId) are dropped, since Valores has no slot for
                        // it.
                        if (index > 0)
                        {
                            // Valores keeps the text form, which is what Insert sends; setting
                            // position 3 to 7 stores "7" in Valores[2].
                            Valores[index-1] = Convert.ToString(value);
                            Dr[index] = value;
                        }
                    }                    
                }

                public object this[string CampoName]
                {
                    get
                    {
                        int indexCampo = IndexType(CampoName);
                        // A missing name gives -1 and RowId gives 0; both choose the default
                        // branch, where Dr[CampoName] throws ArgumentException for a name that is
                        // not a column. Text and Double fields also fall to the default and come
                        // back as stored in the row.
                        switch ((indexCampo > 0 ? Tipos[indexCampo - 1] : "").ToUpper())
                        {
                            case "CHAR":
                                return Convert.ToString(Dr[CampoName]);
                            case "INT":
                                return Convert.ToInt32(Dr[CampoName]);
                            case "DATE":
                                return Convert.ToDateTime(Dr[CampoName]);
                            case "AUTOINCREMENT":
                                return Convert.ToInt32(Dr[CampoName]);
                            default:
                                return Dr[CampoName];
                        }
                    }
                    set
                    {
                        // RowId is skipped; any other name must be a column, since a missing one
                        // gives IndexType -1 and index -2 into Valores, which throws.
                        if (CampoName != "RowId")
                        {
                            Valores[IndexType(CampoName)-1] = Convert.ToString(value);
                            Dr[CampoName] = value;
                        }
                    }
                }

                /// <summary>
                /// Field names, type names (TipoDato text) and text values, each one shorter than
                /// the column count because RowId is left out.
                /// </summary>
                public string[] Campos = null; 
                public string[] Tipos = null; 
                public string[] Valores = null; 

                /// <summary>
                /// Clones only the schema of Tabla.TablaDt, so the new row starts with every column
                /// null and Valores with every entry null until set.
                /// </summary>
                public Registro(TablesEBS.TableEBS Tabla)
                {
                    Dt = Tabla.TablaDt.Clone();
                    Dr = Dt.NewRow();

                    Campos = new string[Dr.Table.Columns.Count-1];
                    Tipos = new string[Dr.Table.Columns.Count-1];
                    Valores = new string[Dr.Table.Columns.Count-1];

                    // Tabla.Campos and the DataTable columns share one order because AgregaCampo
                    // adds both together, so field c is column c and lands at c-1 once RowId at 0
                    // is skipped.
                    for (int c = 0; c < Tabla.Campos.Length; c++)
                    {
                        if (Tabla.Campos[c].Campo != "RowId")
                        {
                            Campos[c-1] = Dr.Table.Columns[c].ColumnName;
                            Tipos[c-1] = Tabla.Campos[c].Tipo.TipoDato;
                        }
                    }
                      
                    TableName = Tabla.TableName;
                }
            }

            /// <summary>
            /// Stamps the audit columns onto RegInsert, then hands its table name and the three
            /// parallel arrays to AccessControl and returns what Access_InsertInTabla returns.
            /// Fields the caller never set go across as null entries in Valores.
            /// </summary>
            public bool Insert(Registro RegInsert, string RutaDB, string Usuario="", string Password="")
            {
                AccessControl AccCtrl = new AccessControl();
                string cnx = AccCtrl.Access_Conexion(RutaDB, Usuario, Password);

                // These go through the name indexer, so they fill Valores too; RemoteId starts
                // empty and EnableSystem as 1. The two dates read DateTime.Now separately and can
                // differ slightly.
                RegInsert["RemoteId"] = "";
                RegInsert["InsertBy"] = User;
                RegInsert["LastUpdateBy"] = User;
                RegInsert["InsertAppId"] = AppId;
                RegInsert["LastUpdateAppId"] = AppId;
                RegInsert["CreatedDate"] = DateTime.Now;
                RegInsert["LastUpdateDate"] = DateTime.Now;
                RegInsert["EnableSystem"] = 1;

                return (AccCtrl.Access_InsertInTabla(cnx, RegInsert.TableName, RegInsert.Campos, RegInsert.Tipos, RegInsert.Valores));
            }

            /// <summary>
            /// A row holding only the changes for an update. Unlike Registro, its arrays include
            /// RowId, so array position equals column position. Each field assigned through an
            /// indexer is also tracked in CamposUpdate, TiposUpdate and ValoresUpdate in order of
            /// first assignment, and only tracked fields are sent by Update.
            /// </summary>
            public class RegistroUpdate
            {
                DataRow Dr;
                DataTable Dt = new DataTable();

                public string[] Campos = null;
                public string[] Tipos = null;
                public string[] Valores = null;
                public string TableName;

                /// <summary>
                /// Tracked fields, null until the first assignment; the three arrays always grow
                /// together and keep the same length.
                /// </summary>
                public string[] CamposUpdate = null;
                public string[] TiposUpdate = null; 
                public string[] ValoresUpdate = null;
                /// <summary>
                /// Passed unchanged to Access_UpdateInTabla along with the tracked fields.
                /// </summary>
                public string FiltroLlaveUpdate;

                /// <summary>
                /// Appends campo to the tracked list if it is not there yet, growing TiposUpdate
                /// and ValoresUpdate by one slot to stay aligned; the new slots stay null until the
                /// indexer setter fills them. Array.Resize on a null reference creates a new
                /// one-element array.
                /// </summary>
                private void AddColumna(string campo)
                {
                    int index = IndexTypeUpdate(campo);
                    if (index < 0)
                    {
                        if (CamposUpdate == null)
                        {
                            Array.Resize(ref CamposUpdate, 1);
                            Array.Resize(ref TiposUpdate, 1);
                            Array.Resize(ref ValoresUpdate, 1);
                            CamposUpdate[CamposUpdate.Length - 1] = campo;
                        }
                        else
                        {
                            Array.Resize(ref CamposUpdate, CamposUpdate.Length + 1);
                            Array.Resize(ref TiposUpdate, TiposUpdate.Length + 1);
                            Array.Resize(ref ValoresUpdate, ValoresUpdate.Length + 1);
                            CamposUpdate[CamposUpdate.Length - 1] = campo;
                        }
                    }
                }

                /// <summary>
                /// Position of CampoName among tracked fields, or -1 when nothing is tracked yet or
                /// the name is absent.
                /// </summary>
                private int IndexTypeUpdate(string CampoName)
                {
                    if (CamposUpdate == null) return -1;

                    for (int c = 0; c < CamposUpdate.Length; c++)
                    {
                        if (CamposUpdate[c] == CampoName)
                        {
                            return c;
                        }
                    }
                    return -1;
                }

                /// <summary>
                /// Same search as in Registro, but here the result indexes Tipos and Valores
                /// directly, with no RowId offset.
                /// </summary>
                private int IndexType(string CampoName)
                {
                    for (int c = 0; c < Dr.Table.Columns.Count; c++)
                    {
                        if (Dr.Table.Columns[c].ColumnName == CampoName)
                        {
                            return c;
                        }
                    }
                    return -1;
                }

                /// <summary>
                /// Positions here include RowId at 0, so Tipos[index] is used without an offset.
                /// </summary>
                public object this[int index]
                {
                    get
                    {
                        switch (Tipos[index].ToUpper())
                        {
                            case "CHAR":
                                return Convert.ToString(Dr[index]);
                            case "INT":
                                return Convert.ToInt32(Dr[index]);
                            case "DATE":
                                return Convert.ToDateTime(Dr[index]);
                            case "AUTOINCREMENT":
                                return Convert.ToInt32(Dr[index]);
                            case "DOUBLE":
                                return Convert.ToDouble(Dr[index]);
                            default:
                                return Dr[index];
                        }
                    }
                    set
                    {
                        // Tracking happens first, so the lookup just after always finds the column
                        // name and fills its slot; a repeated assignment overwrites that slot
                        // instead of adding one.
                        AddColumna(Dr.Table.Columns[index].ColumnName);

                        int indexUpdate = IndexTypeUpdate(Dr.Table.Columns[index].ColumnName);
                        int indexTipos = IndexType(Dr.Table.Columns[index].ColumnName);
                        if (indexUpdate > -1)
                        {
                            TiposUpdate[indexUpdate] = Tipos[indexTipos];
                            ValoresUpdate[indexUpdate] = Convert.ToString(value);
                        }

                        // Valores is kept in step with the row for every column, tracked or not.
                        Valores[index] = Convert.ToString(value);
                        Dr[index] = value;
                    }
                }

                /// <summary>
                /// A name that is not a column gives IndexType -1, and Tipos[-1] then throws
                /// IndexOutOfRangeException in the getter as well as the setter.
                /// </summary>
                public object this[string CampoName]
                {
                    get
                    {
                        switch (Tipos[IndexType(CampoName)].ToUpper())
                        {
                            case "CHAR":
                                return Convert.ToString(Dr[CampoName]);
                            case "INT":
                                return Convert.ToInt32(Dr[CampoName]);
                            case "DATE":
                                return Convert.ToDateTime(Dr[CampoName]);
                            case "AUTOINCREMENT":
                                return Convert.ToInt32(Dr[CampoName]);
                            default:
                                return Dr[CampoName];
                        }
                    }
                    set
                    {
                        // Setting "Nombre" to "A", then "Edad" to 3, then "Nombre" to "B" leaves
                        // CamposUpdate as {"Nombre","Edad"} and ValoresUpdate as {"B","3"}.
                        AddColumna(CampoName);
                        int indexTipos = IndexType(CampoName);
                        int indexUpdate = IndexTypeUpdate(CampoName);
                        if (indexUpdate > -1)
                        {
                            TiposUpdate[indexUpdate] = Tipos[indexTipos];
                            ValoresUpdate[indexUpdate] = Convert.ToString(value);
                        }

                        Valores[IndexType(CampoName)] = Convert.ToString(value);
                        Dr[CampoName] = value;
                    }
                }

                /// <summary>
                /// Clones the schema of Tabla.TablaDt and fills Campos and Tipos for every column,
                /// RowId included; FiltroLlave is kept as given.
                /// </summary>
                public RegistroUpdate(TablesEBS.TableEBS Tabla, string FiltroLlave)
                {
                    Dt = Tabla.TablaDt.Clone();
                    Dr = Dt.NewRow();
                    FiltroLlaveUpdate = FiltroLlave;

                    Campos = new string[Dr.Table.Columns.Count];
                    Tipos = new string[Dr.Table.Columns.Count];
                    Valores = new string[Dr.Table.Columns.Count];

                    int indexUpdate = -1;
                    // Field c of Tabla.Campos is column c of the clone because AgregaCampo adds
                    // both in one step.
                    for (int c = 0; c < Tabla.Campos.Length; c++)
                    {
                        Campos[c] = Dr.Table.Columns[c].ColumnName;
                        Tipos[c] = Tabla.Campos[c].Tipo.TipoDato;

                        indexUpdate = IndexTypeUpdate(Dr.Table.Columns[c].ColumnName);
                        if (indexUpdate > -1)
                        {
                            CamposUpdate[indexUpdate] = Dr.Table.Columns[c].ColumnName;
                            TiposUpdate[indexUpdate] = Tabla.Campos[c].Tipo.TipoDato;
                        }
                    }

                    // Update sends TableName; the cloned table carries the same name.
                    Dt.TableName = Tabla.TableName;
                    TableName = Tabla.TableName;
                }
            }

            /// <summary>
            /// Stamps LastUpdateBy, LastUpdateAppId and LastUpdateDate, which puts those three
            /// fields into the tracked list, then sends only the tracked fields with their types,
            /// text values and FiltroLlaveUpdate. A RegistroUpdate with nothing else set still
            /// updates those three audit columns.
            /// </summary>
            public bool Update(RegistroUpdate RegUpdate, string RutaDB, string Usuario = "", string Password = "")
            {
                AccessControl AccCtrl = new AccessControl();
                string cnx = AccCtrl.Access_Conexion(RutaDB, Usuario, Password);
                
                RegUpdate["LastUpdateBy"] = User;
                RegUpdate["LastUpdateAppId"] = AppId;
                RegUpdate["LastUpdateDate"] = DateTime.Now;

                return (AccCtrl.Access_UpdateInTabla(cnx, RegUpdate.TableName, RegUpdate.CamposUpdate, RegUpdate.TiposUpdate, RegUpdate.ValoresUpdate, RegUpdate.FiltroLlaveUpdate));
            }

            /// <summary>
            /// Brings the database at RutaDb in line with Tablas.DsCreateTables: creates the file
            /// if absent, creates each missing table, and adds any column missing from an existing
            /// table. Returns false if any step throws and true otherwise.
            /// </summary>
            public bool CrearTablas(string RutaDb, TablesEBS Tablas)
            {
                try
                {
                    if (!System.IO.File.Exists(RutaDb))
                    {
                        AccessEBS bd = new AccessEBS();
                        bd.CreaFile_brasavik(RutaDb);
                    }

                    AccessControl AccCtrl = new AccessControl();
                    // Connects with empty user and password, whereas Insert and Update accept them
                    // as arguments.
                    string cnx = AccCtrl.Access_Conexion(RutaDb, "", "");
                    AccCtrl.Access_AbrirConexion(cnx);
                    
                    for (int tab = 0; tab < Tablas.DsCreateTables.Tables.Count; tab++)
                    {
                        if (!AccCtrl.Access_TablaExiste(cnx, Tablas.DsCreateTables.Tables[tab].TableName))
                        {
                            // CamposArray turns the table's type row into definitions such as
                            // "RemoteId CHAR(50)"; "RowId" is passed as the last argument.
                            AccCtrl.Access_CrearTabla(cnx, Tablas.DsCreateTables.Tables[tab].TableName,
                                Tablas.CamposArray(Tablas.DsCreateTables.Tables[tab].TableName), "RowId");
                        }
                        else
                        {
                            for (int col = 0; col < Tablas.DsCreateTables.Tables[tab].Columns.Count; col++)
                            {
                                if (!AccCtrl.Access_CampoExiste(cnx, Tablas.DsCreateTables.Tables[tab].TableName, Tablas.DsCreateTables.Tables[tab].Columns[col].ColumnName))
                                {
                                    // Row 0 of each table in DsCreateTables holds the column's
                                    // type text, such as "DATE" or "CHAR(50)", which is passed as
                                    // the new column's type.
                                    AccCtrl.Access_AgregarCampoInTabla(cnx, Tablas.DsCreateTables.Tables[tab].TableName,
                                        Tablas.DsCreateTables.Tables[tab].Columns[col].ColumnName, Convert.ToString(Tablas.DsCreateTables.Tables[tab].Rows[0][col]));
                                }
                            }
                        }
                    }
                    AccCtrl.Access_CerrarConexion();
                    return true;
                }
                catch
                {
                    return false;
                }
            }
             

        }

        /// <summary>
        /// Registry of table layouts. Each table appears twice: as a TableEBS in Tablas, and as a
        /// DataTable in DsCreateTables whose columns are the field names and whose single row holds
        /// the SQL type text per column.
        /// </summary>
        public class TablesEBS
        {
            /// <summary>
            /// One DataTable per table, each with one row of type text; this is what is saved to
            /// XML and what CrearTablas reads.
            /// </summary>
            public DataSet DsCreateTables = new DataSet();             
            public TableEBS[] Tablas = null;            

            /// <summary>
            /// Linear search by exact name, returning the first match or null; throws
            /// NullReferenceException if no table has been added, since Tablas starts null.
            /// </summary>
            public TableEBS this[string Tabla]
            {
                get
                {
                    for (int c = 0; c < Tablas.Length; c++)
                    {
                        if (Tablas[c].TableName == Tabla)
                        {
                            return Tablas[c];
                        }
                    }
                    return null;
                }
            }

            /// <summary>
            /// True if DsCreateTables already has a table of that exact name.
            /// </summary>
            private bool ExisteTabla(string Tabla)
            {
                for (int c = 0; c < DsCreateTables.Tables.Count; c++)
                {
                    if (DsCreateTables.Tables[c].TableName == Tabla)
                    {
                        return true;
                    }
                }
                return false;
            }

            /// <summary>
            /// Converts Tabla into a type-row DataTable, replaces any table of the same name in
            /// DsCreateTables, and records Tabla in Tablas. Returns false if any step throws.
            /// </summary>
            public bool CreaTabla(TableEBS Tabla)
            {
                try
                {                    
                    //creamos la tabla de los tipos de campos
                    DataTable dt = new DataTable();
                    dt.TableName = Tabla.TableName;

                    // Columns follow Tabla.Campos order, so RowId and the eight audit fields come
                    // first.
                    for (int c = 0; c < Tabla.Campos.Length; c++)
                    {
                        dt.Columns.Add(Tabla.Campos[c].Campo);
                    }
                    dt.AcceptChanges();

                    DataRow dr = dt.NewRow();

                    for (int c = 0; c < Tabla.Campos.Length; c++)
                    {
                        // A Char field of size 50 becomes "CHAR(50)" and each other type its
                        // keyword; a Char left at size 0 gives "CHAR(0)".
                        switch (Tabla.Campos[c].Tipo.Tipo)
                        {
                            case TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Autoincrement:
                                dr[Tabla.Campos[c].Campo] = "AUTOINCREMENT";
                                break;
                            case TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Char:
                                dr[Tabla.Campos[c].Campo] = "CHAR(" + Convert.ToString(Tabla.Campos[c].Tipo.Tamaño) + ")";
                                break;
                            case TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Date:
                                dr[Tabla.Campos[c].Campo] = "DATE";
                                break;
                            case TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Int:
                                dr[Tabla.Campos[c].Campo] = "INT";
                                break;
                            case TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Text:
                                dr[Tabla.Campos[c].Campo] = "TEXT";
                                break;
                            case TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Double:
                                dr[Tabla.Campos[c].Campo] = "DOUBLE";
                                break;
                        }
                    }
                    
                    dt.Rows.Add(dr);
                    dt.AcceptChanges();

                    // DataSet.Tables.Add throws on a duplicate name, so the old definition has to
                    // be removed first.
                    if (ExisteTabla(Tabla.TableName))
                    {
                        DsCreateTables.Tables.Remove(Tabla.TableName);
                        DsCreateTables.AcceptChanges();
                    }
                    DsCreateTables.Tables.Add(dt);
                    DsCreateTables.AcceptChanges();
                    
                    AddTabla(Tabla);

                    return true;
                }
                catch
                {
                    return false;
                }
            }

            /// <summary>
            /// Starts the array when it is null; otherwise overwrites any entry with the same name
            /// and then appends Tabla at the end.
            /// </summary>
            private void AddTabla(TableEBS Tabla)
            {
                if (Tablas == null)
                {
                    Array.Resize(ref Tablas, 1);
                    Tablas[Tablas.Length - 1] = Tabla;
                }
                else
                {
                    for (int c = 0; c < Tablas.Length; c++)
                    {
                        if (Tablas[c].TableName == Tabla.TableName)
                        {
                            Tablas[c] = Tabla;
                        }
                    }

                    Array.Resize(ref Tablas, Tablas.Length + 1);
                    Tablas[Tablas.Length - 1] = Tabla;
                }
            }


            /// <summary>
            /// Builds one "name type" string per column from the table's type row; column
            /// EnableSystem with "INT" gives "EnableSystem INT". Returns null for a table with no
            /// columns, and throws if the table is absent or has no row.
            /// </summary>
            public string[] CamposArray(string Tabla)
            {
                string[] campo = null;
                 
                for (int c = 0; c < DsCreateTables.Tables[Tabla].Columns.Count; c++)
                {
                    if (campo == null)
                    {
                        Array.Resize(ref campo, 1);
                        campo[campo.Length - 1] = DsCreateTables.Tables[Tabla].Columns[c].ColumnName + " " + Convert.ToString(DsCreateTables.Tables[Tabla].Rows[0][c]);
                    }
                    else
                    {
                        Array.Resize(ref campo, campo.Length + 1);
                        campo[campo.Length - 1] = DsCreateTables.Tables[Tabla].Columns[c].ColumnName + " " + Convert.ToString(DsCreateTables.Tables[Tabla].Rows[0][c]);
                    }
                }

                return campo;
            }

            /// <summary>
            /// Loads definitions written by GrabaScriptXml into DsCreateTables, then converts every
            /// table now in the DataSet, including any that were already there, and passes each to
            /// AddTabla.
            /// </summary>
            public void CargaScriptXml(string RutaXml)
            {
                DsCreateTables.ReadXml(RutaXml);

                for (int c = 0; c < DsCreateTables.Tables.Count; c++)
                {
                    AddTabla(DataTableToTableEBS(DsCreateTables.Tables[c]));
                }
            }

            /// <summary>
            /// Starts at column 9 because a new TableEBS already holds the nine standard fields,
            /// RowId through EnableSystem, so only later columns are added. Each fresh CampoEBS has
            /// Tamaño 0, so TipoDato parses the size: "CHAR(30)" gives Char with Tamaño 30.
            /// </summary>
            private TableEBS DataTableToTableEBS(DataTable Dt)
            {
                TableEBS tabla = new TableEBS();
                TableEBS.CampoEBS Campo;

                for (int c = 9; c < Dt.Columns.Count; c++)
                {
                    Campo = new TableEBS.CampoEBS();
                    Campo.Campo = Dt.Columns[c].ColumnName;
                    Campo.Tipo.TipoDato = Convert.ToString(Dt.Rows[0][c]);

                    tabla.AgregaCampo(Campo);
                }
                tabla.TableName = Dt.TableName;

                return tabla;
            }

            /// <summary>
            /// Writes every table of DsCreateTables, type rows included, to the given path.
            /// </summary>
            public void GrabaScriptXml(string RutaXml)
            {
                DsCreateTables.WriteXml(RutaXml);
            }

            /// <summary>
            /// Returns the XML of DsCreateTables as text: writes it to a temporary file in the
            /// application startup folder, reads it back as UTF-8, then deletes the file.
            /// </summary>
            public string GeneraScriptXml()
            {
                GrabaScriptXml(Application.StartupPath + @"\TablesEBS_temp.xml");

                FileControl FileCtrl = new FileControl();
                string Texto = FileCtrl.AbrirFileTxt(Application.StartupPath + @"\TablesEBS_temp.xml", System.Text.Encoding.UTF8, false);

                if (System.IO.File.Exists(Application.StartupPath + @"\TablesEBS_temp.xml"))
                {
                    System.IO.File.Delete(Application.StartupPath + @"\TablesEBS_temp.xml");
                }

                return Texto;
            }

            /// <summary>
            /// Field list of one table plus TablaDt, which has one column per field in the same
            /// order; Registro and RegistroUpdate clone TablaDt for their rows.
            /// </summary>
            public class TableEBS
            {
                public CampoEBS[] Campos = null;
                private string _TableName;
                public DataTable TablaDt = new DataTable();

                /// <summary>
                /// The setter also renames TablaDt so the clones made from it carry the name.
                /// </summary>
                public string TableName
                {
                    get
                    {
                        return _TableName;
                    }
                    set
                    {
                        TablaDt.TableName = value;
                        _TableName = value;
                    }
                }

                /// <summary>
                /// One field: its name and its own type object.
                /// </summary>
                public class CampoEBS
                {
                    public String Campo;
                    public TipoCampoEBS Tipo = new TipoCampoEBS();

                    /// <summary>
                    /// Field type, with a size that only matters for Char.
                    /// </summary>
                    public class TipoCampoEBS
                    {
                        public enum TipoCampo 
                        { 
                            Char, 
                            Int, 
                            Autoincrement, 
                            Date, 
                            Text, 
                            Double 
                        };
                        
                        public TipoCampo Tipo;

                        /// <summary>
                        /// Returns the six type names as a string array typed as object.
                        /// </summary>
                        public object TiposDatoArray()
                        {
                            string[] List = {"Double", "Int", "Autoincrement", "Date", "Char", "Text"};
                            return List;
                        }

                        /// <summary>
                        /// The getter gives the bare type name, without size, which is what
                        /// Registro and RegistroUpdate store in Tipos.
                        /// </summary>
                        public string TipoDato
                        {
                            get
                            {
                                switch (Tipo)
                                {
                                    case TipoCampo.Double:
                                        return "Double";
                                    case TipoCampo.Int:
                                        return "Int";
                                    case TipoCampo.Autoincrement:
                                        return "Autoincrement";
                                    case TipoCampo.Date:
                                        return "Date";
                                    case TipoCampo.Char:
                                        return "Char";
                                    case TipoCampo.Text:
                                        return "Text";
                                    default:
                                        return "";
                                }
                            }
                            set
                            {
                                // Only the first three letters decide the type,
                                // case-insensitively, so "CHAR(50)", "Char" and "char" all map to
                                // Char, and anything unrecognised becomes Text. A value shorter
                                // than three characters makes Substring throw.
                                string val = value;
                                val = val.Substring(0, 3);
                                switch (val.ToUpper())
                                {
                                    case "DOU":
                                        Tipo = TipoCampo.Double;
                                        break;
                                    case "INT":
                                        Tipo = TipoCampo.Int;
                                        break;
                                    case "AUT":
                                        Tipo = TipoCampo.Autoincrement;
                                        break;
                                    case "DAT":
                                        Tipo = TipoCampo.Date;
                                        break;
                                    case "CHA":
                                        Tipo = TipoCampo.Char;
                                        string TipoVal = value.ToUpper();                                        
                                        // The size is parsed only while Tamaño is still 0:
                                        // "CHAR(50)" is stripped to "50" and sets 50. Plain "Char"
                                        // leaves "CHAR", which Convert.ToInt32 rejects with
                                        // FormatException, so a Char value needs the "CHAR(n)"
                                        // form while Tamaño is 0.
                                        if (Tamaño == 0)
                                        {
                                            TipoVal = TipoVal.Replace("CHAR(", "");
                                            TipoVal = TipoVal.Replace(")", "");
                                            if (TipoVal != "")
                                            {
                                                Tamaño = Convert.ToInt32(TipoVal);
                                            }
                                        }
                                        
                                        break;
                                    case "TEX":
                                        Tipo = TipoCampo.Text;
                                        break;
                                    default:
                                        Tipo = TipoCampo.Text;
                                        break;
                                }
                            }
                        }

                        /// <summary>
                        /// True only for the exact text "Char", the one type that takes a size.
                        /// </summary>
                        public bool TipoDatoTamaño(string TipoDato)
                        {
                            switch (TipoDato)
                            {
                                case "Char":
                                    return true;                                
                                default:
                                    return false;
                            }
                        }

                        /// <summary>
                        /// Character count for Char fields; 0 means not set.
                        /// </summary>
                        public int Tamaño = 0;
                    }
                }
                                 
                /// <summary>
                /// Shared type templates. AgregaCampo copies type and size out of them, so later
                /// changes to a template do not reach fields already added.
                /// </summary>
                public CampoEBS.TipoCampoEBS Autoincrement = new CampoEBS.TipoCampoEBS();
                public CampoEBS.TipoCampoEBS CharType = new CampoEBS.TipoCampoEBS();
                public CampoEBS.TipoCampoEBS IntType = new CampoEBS.TipoCampoEBS();
                public CampoEBS.TipoCampoEBS DateType = new CampoEBS.TipoCampoEBS();
                public CampoEBS.TipoCampoEBS TextType = new CampoEBS.TipoCampoEBS();
                public CampoEBS.TipoCampoEBS DoubleType = new CampoEBS.TipoCampoEBS();

                /// <summary>
                /// Set by each AgregaCampo call: true when that field was rejected as a duplicate.
                /// </summary>
                public bool ErrorMsj = false;

                /// <summary>
                /// Every table starts with RowId (Autoincrement) and eight audit fields in this
                /// order; Registro relies on RowId being first and DataTableToTableEBS on there
                /// being nine.
                /// </summary>
                public TableEBS()
                {
                    Autoincrement.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Autoincrement;
                    CharType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Char; CharType.Tamaño = 0;
                    IntType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Int;
                    DateType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Date;
                    TextType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Text;
                    DoubleType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Double;

                    CampoEBS Campo = new CampoEBS();
                    Campo.Campo = "RowId";
                    Campo.Tipo = Autoincrement;
                    AgregaCampo(Campo, false);

                    CampoEBS Campo2 = new CampoEBS();
                    Campo2.Campo = "RemoteId";
                    // CharType.Tamaño is set again before each Char field because AgregaCampo
                    // resets it to 0 after every add.
                    CharType.Tamaño = 50;
                    Campo2.Tipo = CharType;
                    AgregaCampo(Campo2, false);

                    CampoEBS Campo3 = new CampoEBS();
                    Campo3.Campo = "InsertBy";
                    CharType.Tamaño = 50;
                    Campo3.Tipo = CharType;
                    AgregaCampo(Campo3, false);

                    CampoEBS Campo4 = new CampoEBS();
                    Campo4.Campo = "LastUpdateBy";
                    CharType.Tamaño = 50;
                    Campo4.Tipo = CharType;
                    AgregaCampo(Campo4, false);

                    CampoEBS Campo5 = new CampoEBS();
                    Campo5.Campo = "InsertAppId";
                    CharType.Tamaño = 50;
                    Campo5.Tipo = CharType;
                    AgregaCampo(Campo5, false);

                    CampoEBS Campo6 = new CampoEBS();
                    Campo6.Campo = "LastUpdateAppId";
                    CharType.Tamaño = 50;
                    Campo6.Tipo = CharType;
                    AgregaCampo(Campo6, false);

                    CampoEBS Campo7 = new CampoEBS();
                    Campo7.Campo = "CreatedDate";
                    Campo7.Tipo = DateType;
                    AgregaCampo(Campo7, false);

                    CampoEBS Campo8 = new CampoEBS();
                    Campo8.Campo = "LastUpdateDate";
                    Campo8.Tipo = DateType;
                    AgregaCampo(Campo8, false);

                    CampoEBS Campo9 = new CampoEBS();
                    Campo9.Campo = "EnableSystem";
                    Campo9.Tipo = IntType;
                    AgregaCampo(Campo9, false);
                }

                public bool ExisteCampo(string NombreCampo)
                {
                    if (Campos != null)
                    {
                        for (int c = 0; c < Campos.Length; c++)
                        {
                            if (Campos[c].Campo == NombreCampo) return true;
                        }
                    }
                    return false;
                }

                /// <summary>
                /// Appends a copy of Campo to Campos and a matching column to TablaDt, keeping both
                /// in one order. A name already present (exact match) is rejected: ErrorMsj turns
                /// true and, when MsjError is set, a message box is shown.
                /// </summary>
                public void AgregaCampo(CampoEBS Campo, bool MsjError = false)
                {
                    ErrorMsj = false;
                    if (ExisteCampo(Campo.Campo))
                    {
                        if (MsjError) MessageBox.Show("No puede registrar un campo ya existente.");
                        ErrorMsj = true;
                    }
                    else
                    {
                        if (Campos == null)
                        {
                            Array.Resize(ref Campos, 1);
                            Campos[Campos.Length - 1] = new CampoEBS();
                            Campos[Campos.Length - 1].Campo = Campo.Campo;
                            // A fresh type object is stored so the field does not share the
                            // caller's one, which may be one of the shared templates.
                            Campos[Campos.Length - 1].Tipo = new TableEBS.CampoEBS.TipoCampoEBS();
                            Campos[Campos.Length - 1].Tipo.Tipo = Campo.Tipo.Tipo;
                            Campos[Campos.Length - 1].Tipo.Tamaño = Campo.Tipo.Tamaño;
                        }
                        else
                        {
                            Array.Resize(ref Campos, Campos.Length + 1);
                            Campos[Campos.Length - 1] = new CampoEBS();
                            Campos[Campos.Length - 1].Campo = Campo.Campo;
                            Campos[Campos.Length - 1].Tipo = new TableEBS.CampoEBS.TipoCampoEBS();
                            Campos[Campos.Length - 1].Tipo.Tipo = Campo.Tipo.Tipo;
                            Campos[Campos.Length - 1].Tipo.Tamaño = Campo.Tipo.Tamaño;
                        }
                        
                        // Templates are restored after each add, and CharType's size goes back to
                        // 0, so a caller must set it again before the next Char field.
                        Autoincrement.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Autoincrement;
                        CharType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Char; CharType.Tamaño = 0;
                        IntType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Int;
                        DateType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Date;
                        TextType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Text;
                        DoubleType.Tipo = TablesEBS.TableEBS.CampoEBS.TipoCampoEBS.TipoCampo.Double;
                        
                        // Columns.Add with only a name makes a string column, so TablaDt and the
                        // rows cloned from it hold every column as string.
                        TablaDt.Columns.Add(Campo.Campo);
                    }
                }
            }
        }
    }
}
