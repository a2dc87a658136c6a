/*
 * Provides small character and string helpers plus two classes that keep in-memory copies of
 * database tables and write new rows back. AccesoEBS and PersonsEBS both follow the same setup
 * path. The constructor derives the database file path from the data folder, creates missing
 * folders, ends the process if the XML table template is absent, loads table definitions from it,
 * creates the database when its file does not exist, and then reads existing rows into public
 * arrays, seeding default rows when a table is empty. Lookups by name go through AccessControl
 * queries that return a row's RowId as a string. Each Nuevo method inserts a row only when such a
 * lookup finds none, then re-queries to learn the assigned RowId. Most database methods catch
 * every exception and report failure as null or false instead of throwing.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.Data;
using System.Data.OleDb;
using System.IO;
using EvvaRia;
using static EvvaRia.DbControlEBS;
using PersonInfoEBS;

namespace EvvaRia
{
    /// <summary>
    /// Outer class only groups the static helpers and the two nested classes; none of them uses
    /// instance state of EvvaRia.
    /// </summary>
    public class EvvaRia
    {
        /// <summary>
        /// Converts a UTF-16 code unit to a char and upper-cases it only when it is a letter, so 97
        /// gives 'A' while 49 stays '1'. Convert.ToChar throws OverflowException for codes below 0
        /// or above 65535, and the case mapping uses the current culture.
        /// </summary>
        public static char UCaseChr(int Code)
        {
            char c = Convert.ToChar(Code);
            if (Char.IsLetter(c)) c = Char.ToUpper(c);
            return c;
        }
        /// <summary>
        /// Mirror of UCaseChr: 65 gives 'a', and digits or punctuation come back unchanged. The
        /// same range rule and culture-sensitive case mapping apply.
        /// </summary>
        public static char LCaseChr(int Code)
        {
            char c = Convert.ToChar(Code);
            if (Char.IsLetter(c)) c = Char.ToLower(c);
            return c;
        }
        /// <summary>
        /// Pads an empty string on the left to build a run of spaces, so Space(3) returns three
        /// spaces and Space(0) an empty string; a negative count makes PadLeft throw
        /// ArgumentOutOfRangeException.
        /// </summary>
        public static string Space(int count)
        {
            return "".PadLeft(count);
        }
        /// <summary>
        /// Doubles every single quote so the value can sit between quotes in SQL text, e.g. it's
        /// becomes it''s. Null comes back as null, and when concatenated into a query it
        /// contributes nothing, leaving an empty quoted literal.
        /// </summary>
        private static string SqlText(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// Keeps the application's users in memory and writes new users and password changes to the
        /// UV.ebsdb database. Construction must finish before ValidaUsuario or CambiaContraseña are
        /// used, because both read the Users array that CargaUsuarios fills.
        /// </summary>
        public class AccesoEBS
        {

            //PUBLIC
            public TablesEBS.TableEBS TablaUsuario;
            /// <summary>
            /// Full path of the users database; the constructor replaces this default with RutaData
            /// plus the fixed file name.
            /// </summary>
            public string RutaDB = "";
            public string RutaData;
            public string RutaDataTemplate;
            public string AppId = "Core";
            public string User = "Admin";
            /// <summary>
            /// Cache of user rows, grown with Array.Resize; it stays null until CargaUsuarios or
            /// AgregaUsuario creates it, and a slot is null when the per-row ConsultaUsuario lookup
            /// fails.
            /// </summary>
            public Usuario[] Users;
            /// <summary>
            /// Holder for one user. ConsultaUsuario fills only id, name, password and email, and
            /// NuevoUsuario inserts only name, password and email, so Puesto, Rol and UserInfo live
            /// only in memory.
            /// </summary>
            public class Usuario
            {
                public string UserId;
                public string UserName;
                public string Password;
                public string Email;
                public PuestoEBS Puesto;
                public RolEBS Rol;
                public ContactoEBS UserInfo;
            }
            /// <summary>
            /// Role holder carried on Usuario.Rol; nothing here reads it from or writes it to the
            /// database.
            /// </summary>
            public class RolEBS
            {
                public string Id;
                public string RolName;
                public PermisosEBS Permisos;
            }
            /// <summary>
            /// Holds a private DataTable whose nine columns the constructor defines; Columns.Add
            /// with only a name makes each a string column, and the table starts with no rows.
            /// </summary>
            public class PermisosEBS
            {
                DataTable DtPermisos = new DataTable();
                public PermisosEBS()
                {
                    DtPermisos.Columns.Add("Id");
                    DtPermisos.Columns.Add("AppId");
                    DtPermisos.Columns.Add("App_Name");
                    DtPermisos.Columns.Add("Modulo");
                    DtPermisos.Columns.Add("Seccion");
                    DtPermisos.Columns.Add("Objeto");
                    DtPermisos.Columns.Add("Propiedad");
                    DtPermisos.Columns.Add("Evento");
                    DtPermisos.Columns.Add("Accion");
                }

            }

            /// <summary>
            /// Table definitions loaded from USUARIOS.xml; indexing by table name, as with USUARIO,
            /// yields the definition used to build records.
            /// </summary>
            TablesEBS TablasUsuarios = new TablesEBS();
            /// <summary>
            /// Lists every user row; CargaUsuarios uses only the RowId column of the result and
            /// fetches each full row separately.
            /// </summary>
            string QueryUser = "SELECT * FROM USUARIO";
            /// <summary>
            /// Message of the exception that stopped CargaUsuarios, empty when loading succeeds;
            /// the constructor ignores the load result, so callers must read this to learn of a
            /// failed load.
            /// </summary>
            public string MsjErrorCargaUsuarios = "";
            /// <summary>
            /// Connection string built by CargaUsuarios from RutaDB; the other methods build their
            /// own each time.
            /// </summary>
            public string ConUserDB = "";
            /// <summary>
            /// Order matters: folders first, then the template check, then loading table
            /// definitions, because both TablaUsuario and CrearTablas need them, and only then
            /// CargaUsuarios, which queries a database that may have just been created. With
            /// rutaData D:\Datos the database path becomes D:\Datos\UV.ebsdb.
            /// </summary>
            public AccesoEBS(string appId, string usuario, string rutaData, string rutaDataTemplate)
            {
                this.AppId = appId;
                this.User = usuario;
                this.RutaData = rutaData;
                this.RutaDataTemplate = rutaDataTemplate;
                // Plain concatenation, so a trailing backslash on rutaData produces a doubled
                // separator in the path.
                this.RutaDB = this.RutaData + "\\UV.ebsdb";
                if (!Directory.Exists(this.RutaData))
                {
                    Directory.CreateDirectory(this.RutaData);
                }
                if (!Directory.Exists(this.RutaDataTemplate))
                {
                    Directory.CreateDirectory(this.RutaDataTemplate);
                }
                // Without the template neither table definitions nor a new database can be
                // produced, so the user is told and the process ends with exit code 0 rather than
                // going on with a null TablaUsuario.
                if (!File.Exists(this.RutaDataTemplate + "\\USUARIOS.xml"))
                {
                    MessageBox.Show("El sistema no se ha instalado correctamente.", "Error Core", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    Environment.Exit(0);
                }
                else
                {
                    this.TablasUsuarios.CargaScriptXml(this.RutaDataTemplate + "\\USUARIOS.xml");
                    this.TablaUsuario = this.TablasUsuarios["USUARIO"];
                    // The database is created only when its file is missing; an existing file is
                    // used as is, even if its tables differ from the template.
                    if (!File.Exists(this.RutaDB))
                    {
                        CreateTablesEBS ct = new CreateTablesEBS(this.AppId, this.User);
                        ct.CrearTablas(this.RutaDB, this.TablasUsuarios);
                    }
                }
                // Environment.Exit does not return, so this load is reached only after the
                // template branch succeeded.
                CargaUsuarios();
            }

            /// <summary>
            /// Shows the login form modally; ShowDialog blocks until the form closes, after which
            /// the form's UsuarioPublico is returned. The arguments go to the form, not to this
            /// instance's fields, and any exception while creating or showing it yields null.
            /// </summary>
            public Usuario Login(string appId, string rutaData, string rutaDataTemplate)
            {
                try
                {
                    FORM_Login fl = new FORM_Login(appId, rutaData, rutaDataTemplate);
                    fl.ShowDialog();
                    return fl.UsuarioPublico;
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Looks up a user's RowId by exact USER_NAME. When several rows share the name the
            /// first returned row wins; no row or any exception gives null, which NuevoUsuario
            /// takes to mean the name is free.
            /// </summary>
            public string UsuarioId(string userName)
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM USUARIO WHERE USER_NAME='" + SqlText(userName) + "'");
                    if (dt.Rows.Count > 0)
                    {
                        return Convert.ToString(dt.Rows[0]["RowId"]);
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Checks the credentials against the in-memory Users array, not the database, so it
            /// reflects what CargaUsuarios loaded plus later additions and password changes. Both
            /// string comparisons are ordinal and case-sensitive.
            /// </summary>
            public bool ValidaUsuario(string Usuario, string Contraseña)
            {
                for (int i = 0; i < this.Users.Length; i++)
                {
                    if (this.Users[i].UserName == Usuario && this.Users[i].Password == Contraseña)
                    {
                        return true;
                    }
                }
                return false;
            }
            /// <summary>
            /// Finds the cached user by name, writes the new password through an update whose WHERE
            /// clause matches USER_NAME, and changes the cache only when Update reports success, so
            /// cache and database stay in step. With no matching entry, or when every update fails,
            /// it returns false.
            /// </summary>
            public bool CambiaContraseña(string ModUsuario, string ContraseñaNueva)
            {
                for (int i = 0; i < this.Users.Length; i++)
                {
                    if (this.Users[i].UserName == ModUsuario)
                    {

                        // The name is quote-escaped because it sits inside a quoted literal in the
                        // WHERE clause passed to RegistroUpdate.
                        CreateTablesEBS.RegistroUpdate ru = new CreateTablesEBS.RegistroUpdate(TablaUsuario, "USER_NAME='" + SqlText(ModUsuario) + "'");
                        CreateTablesEBS ct = new CreateTablesEBS(this.AppId, this.User);
                        ru["USER_PASSWORD"] = ContraseñaNueva;
                        if (ct.Update(ru, this.RutaDB))
                        {
                            this.Users[i].Password = ContraseñaNueva;
                            return true;
                        }
                    }
                }
                return false;
            }
            /// <summary>
            /// Sizes Users to the row count and fills each slot through a separate ConsultaUsuario
            /// query by RowId, so three rows cost four queries. An empty table instead seeds a
            /// default Admin user through NuevoUsuario, which also appends it to Users. Any
            /// exception is recorded in MsjErrorCargaUsuarios and reported as false.
            /// </summary>
            private bool CargaUsuarios()
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    ConUserDB = ac.Access_Conexion(this.RutaDB);
                    DataTable tabla = new DataTable();
                    tabla = ac.Access_QueryExe(ConUserDB, QueryUser);
                    if (tabla.Rows.Count > 0)
                    {
                        // Array.Resize on a null reference creates a new array of the requested
                        // size, so this also works on the first load.
                        Array.Resize(ref Users, tabla.Rows.Count);
                        for (int i = 0; i < tabla.Rows.Count; i++)
                        {
                            Users[i] = ConsultaUsuario(Convert.ToString(tabla.Rows[i]["RowId"]).Trim());
                        }
                    }
                    else
                    {
                        NuevoUsuario("Admin", "Admin2014", "",null,null,null);
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    MsjErrorCargaUsuarios = ex.Message;
                    return false;
                }
            }

            /// <summary>
            /// Reads one row by RowId and copies the four stored columns, trimmed, into a new
            /// Usuario. The id goes into the query unquoted, so it must be numeric text; no row or
            /// any exception returns null.
            /// </summary>
            public Usuario ConsultaUsuario(string userId)
            {
                Usuario user = null;
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dtUser = ac.Access_QueryExe(cnn, "SELECT * FROM USUARIO WHERE RowId=" + userId);
                    if (dtUser.Rows.Count > 0)
                    {
                        user = new Usuario();
                        user.UserId = Convert.ToString(dtUser.Rows[0]["RowId"]).Trim();
                        user.UserName = Convert.ToString(dtUser.Rows[0]["USER_NAME"]).Trim();
                        user.Password = Convert.ToString(dtUser.Rows[0]["USER_PASSWORD"]).Trim();
                        user.Email = Convert.ToString(dtUser.Rows[0]["EMAIL"]).Trim();
                        return user;
                    }
                }
                catch { }
                return null;
            }

            /// <summary>
            /// Appends to Users by growing the array by one, which allocates a new array and copies
            /// the old references each time. Only the reference is stored, so later changes to the
            /// passed object show in the cache; nothing is written to the database.
            /// </summary>
            public bool AgregaUsuario(Usuario usuario)
            {
                try
                {
                    if (this.Users == null)
                    {
                        Array.Resize(ref this.Users, 1);
                    }
                    else
                    {
                        Array.Resize(ref this.Users, this.Users.Length + 1);
                    }
                    this.Users[this.Users.Length - 1] = new Usuario();
                    this.Users[this.Users.Length - 1] = usuario;
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Inserts a user only when UsuarioId finds no row with that name, returning false for
            /// a duplicate. After the insert it looks the name up again to learn the RowId the
            /// database assigned, builds the cached Usuario with that id plus the role, contact and
            /// position arguments, and appends it. The insert passes the fixed values Core and
            /// Admin to CreateTablesEBS rather than this instance's AppId and User.
            /// </summary>
            public bool NuevoUsuario(string userName, string contraseña, string email, RolEBS rol, ContactoEBS contacto, PuestoEBS puesto)
            {
                try
                {
                    string userId = UsuarioId(userName);
                    if (userId == null)
                    {
                        // Re-reads the definition so the record is always built from the
                        // template's USUARIO table.
                        this.TablaUsuario = this.TablasUsuarios["USUARIO"];
                        CreateTablesEBS.Registro r = new CreateTablesEBS.Registro(this.TablaUsuario);
                        CreateTablesEBS ct = new CreateTablesEBS("Core", "Admin");
                        r["USER_NAME"] = userName;
                        r["USER_PASSWORD"] = contraseña;
                        r["EMAIL"] = email;
                        ct.Insert(r, this.RutaDB);                        
                    }
                    else return false;
                    // This second lookup is what yields the new RowId; if it returns null, the
                    // cached user carries a null id.
                    userId = UsuarioId(userName);
                    Usuario user = new Usuario();
                    user.UserId = userId;
                    user.UserName = userName;
                    user.Password = contraseña;
                    user.Email = email;
                    user.Rol = rol;
                    user.UserInfo = contacto;
                    user.Puesto = puesto;
                    // AgregaUsuario's result is not checked, so true here means the insert path
                    // ran without throwing.
                    AgregaUsuario(user);
                    return true;
                }
                catch { }
                return false;
            }
        }
        /// <summary>
        /// Keeps persons, groups, person types, group types, names and credentials from the
        /// PV.ebsdb database in public arrays. Groups refer to a person type and a group type by
        /// RowId, persons to a group, and names and credentials to a person, so rows must be
        /// created in that order: types, then group, then person, then names and credentials.
        /// </summary>
        public class PersonsEBS
        {
            //PUBLIC
            public string RutaDB = "";
            public string RutaTemplate = "";
            public string RutaData;
            public string RutaDataTemplate;
            public string AppId = "Core";
            public string User = "Admin";
            /// <summary>
            /// Persons as loaded by CargaPersonas, each with its group, names and credentials read
            /// from the database, plus every person appended by NuevaPersona.
            /// </summary>
            public PersonaEBS[] Persons;
            /// <summary>
            /// Holds only names inserted by NuevoNombre during this instance's life; loaded names
            /// are reached through each PersonaEBS instead.
            /// </summary>
            public NombrePersonaEBS[] Nombres;
            /// <summary>
            /// All credential rows loaded at construction plus ones inserted later by
            /// NuevaCredencial.
            /// </summary>
            public CredencialPersonaEBS[] Credenciales;
            public TipoPersonaEBS[] PersonsType;
            public TipoGrupoEBS[] GroupType;
            public GrupoPersonaEBS[] GroupsPersons;

            /// <summary>
            /// The persona, group and type listings supply only RowIds, and each full object is
            /// fetched by a second query, while the credential listing is read column by column.
            /// </summary>
            string QueryPersona = "SELECT * FROM PERSONA_EBS";
            string QueryGrupoPersona = "SELECT * FROM GRUPO_PERSONA_EBS";
            string QueryTipoPersona = "SELECT * FROM TIPO_PERSONA";
            string QueryTipoGrupo = "SELECT * FROM TIPO_GRUPO";
            string QueryNombrePersona = "SELECT * FROM  NOMBRE_PERSONA_EBS";
            string QueryCredencialPersona = "SELECT * FROM CREDENCIAL_PERSONA_EBS";
            /// <summary>
            /// Definitions of the person tables from PERSONA.xml, looked up by table name when
            /// building Registro objects.
            /// </summary>
            TablesEBS Tablas = new TablesEBS();
            /// <summary>
            /// Holds the message of the most recent failing Carga method; a later successful load
            /// does not clear it.
            /// </summary>
            public string MsjErrorCargaUsuarios = "";
            /// <summary>
            /// Overwritten by each Carga method with the connection string it built.
            /// </summary>
            public string ConUserDB = "";
            /// <summary>
            /// Same setup path as AccesoEBS, then five loads in a fixed order. Types come before
            /// groups because, on an empty database, CargaGrupoPersonas seeds its default groups
            /// with ids looked up from the FISICA, CLIENTE and PROVEEDOR rows that the two type
            /// loaders seed. Credentials load last into their own flat array.
            /// </summary>
            public PersonsEBS(string appId, string usuario, string rutaData, string rutaDataTemplate)
            {
                this.AppId = appId;
                this.User = usuario;
                this.RutaData = rutaData;
                this.RutaDataTemplate = rutaDataTemplate;
                // With rutaData D:\Datos this yields D:\Datos\PV.ebsdb; the template path is built
                // the same way from rutaDataTemplate.
                this.RutaDB = this.RutaData + "\\PV.ebsdb";
                this.RutaTemplate = this.RutaDataTemplate + "\\PERSONA.xml";
                if (!Directory.Exists(this.RutaData))
                {
                    Directory.CreateDirectory(this.RutaData);
                }
                if (!Directory.Exists(this.RutaDataTemplate))
                {
                    Directory.CreateDirectory(this.RutaDataTemplate);
                }
                if (!File.Exists(this.RutaTemplate))
                {
                    MessageBox.Show("El sistema no se ha instalado correctamente.", "Error Core", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    Environment.Exit(0);
                }
                else
                {
                    this.Tablas.CargaScriptXml(this.RutaTemplate);
                    if (!File.Exists(this.RutaDB))
                    {                        
                        CreateTablesEBS ct = new CreateTablesEBS(this.AppId, this.User);
                        ct.CrearTablas(this.RutaDB, this.Tablas);
                    }
                }
                CargaTipoPersonas();
                CargaTipoGrupos();
                CargaGrupoPersonas();
                CargaPersonas();
                CargaCredenciales();

            }
            /// <summary>
            /// Finds a person type's RowId by its exact TIPO text, such as FISICA; the first match
            /// wins, and no match or any exception gives null.
            /// </summary>
            public string TipoPersonaId(string tipo)
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM TIPO_PERSONA WHERE TIPO='" + SqlText(tipo) + "'");
                    if (dt.Rows.Count > 0)
                    {
                        return Convert.ToString(dt.Rows[0]["RowId"]);
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Same lookup against TIPO_GRUPO, used with CLIENTE or PROVEEDOR when seeding groups.
            /// </summary>
            public string TipoGrupoId(string tipo)
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM TIPO_GRUPO WHERE TIPO='" + SqlText(tipo) + "'");
                    if (dt.Rows.Count > 0)
                    {
                        return Convert.ToString(dt.Rows[0]["RowId"]);
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// A group is identified by its name together with both type ids, so the same name
            /// under another type pair is a different group. The two ids go into the SQL unquoted
            /// and must be numeric text; any exception yields null.
            /// </summary>
            public string GrupoPersonaId(string grupoPersona, string TipoPersonaId, string TipoGrupoId)
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM GRUPO_PERSONA_EBS WHERE GRUPO_NAME='" + SqlText(grupoPersona) + "' AND TIPO_PERSONA_ID=" + TipoPersonaId + " AND TIPO_GRUPO_ID=" + TipoGrupoId);
                    if (dt.Rows.Count > 0)
                    {
                        return Convert.ToString(dt.Rows[0]["RowId"]);
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// A person is identified by name within one group; the same name in another group is
            /// another person.
            /// </summary>
            public string PersonaId(string nombrePersona, string grupoPersonaId)
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM PERSONA_EBS WHERE PERSONA_NAME='" + SqlText(nombrePersona) + "' AND GRUPO_PERSONA_ID=" + grupoPersonaId);
                    if (dt.Rows.Count > 0)
                    {
                        return Convert.ToString(dt.Rows[0]["RowId"]);
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Matches a name row on all three fields, so the same text under another TIPO_NOMBRE
            /// or another person is a separate row.
            /// </summary>
            public string NombreId(string tipoNombre, string nombre, string personaId)
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM NOMBRE_PERSONA_EBS WHERE TIPO_NOMBRE='" + SqlText(tipoNombre) + "' AND NOMBRE='" + SqlText(nombre) + "' AND PERSONA_ID=" + personaId);
                    if (dt.Rows.Count > 0)
                    {
                        return Convert.ToString(dt.Rows[0]["RowId"]);
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Matches on credential name, key and person together, so a changed key under the same
            /// credential name counts as a different row.
            /// </summary>
            public string CredencialId(string nombreCredencial, string clave, string personaId)
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM CREDENCIAL_PERSONA_EBS WHERE NOMBRE_CREDENCIAL='" + SqlText(nombreCredencial) + "' AND CLAVE='" + SqlText(clave) + "' AND PERSONA_ID=" + personaId);
                    if (dt.Rows.Count > 0)
                    {
                        return Convert.ToString(dt.Rows[0]["RowId"]);
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Appends the reference to Persons, growing the array by one; the last slot ends up
            /// holding the passed reference, null included.
            /// </summary>
            public bool AgregaPersona(PersonaEBS Persona)
            {
                try
                {
                    if (this.Persons == null)
                    {
                        Array.Resize(ref this.Persons, 1);
                    }
                    else
                    {
                        Array.Resize(ref this.Persons, this.Persons.Length + 1);
                    }
                    this.Persons[this.Persons.Length - 1] = new PersonaEBS();
                    this.Persons[this.Persons.Length - 1] = Persona;
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Same growth pattern for Credenciales, used by CargaCredenciales; NuevaCredencial
            /// grows the array itself instead.
            /// </summary>
            public bool AgregaCredencial(CredencialPersonaEBS Credencial)
            {
                try
                {
                    if (this.Credenciales == null)
                    {
                        Array.Resize(ref this.Credenciales, 1);
                    }
                    else
                    {
                        Array.Resize(ref this.Credenciales, this.Credenciales.Length + 1);
                    }
                    this.Credenciales[this.Credenciales.Length - 1] = new CredencialPersonaEBS();
                    this.Credenciales[this.Credenciales.Length - 1] = Credencial;
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Appends whatever it is given, so when ConsultaTipoPersona returns null the null
            /// becomes an entry in PersonsType.
            /// </summary>
            public bool AgregaTipoPersona(TipoPersonaEBS tipoPersona)
            {
                try
                {
                    if (this.PersonsType == null)
                    {
                        Array.Resize(ref this.PersonsType, 1);
                    }
                    else
                    {
                        Array.Resize(ref this.PersonsType, this.PersonsType.Length + 1);
                    }
                    this.PersonsType[this.PersonsType.Length - 1] = tipoPersona;
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Same as AgregaTipoPersona for GroupType; a null argument becomes a null entry.
            /// </summary>
            public bool AgregaTipoGrupo(TipoGrupoEBS tipoGrupo)
            {
                try
                {
                    if (this.GroupType == null)
                    {
                        Array.Resize(ref this.GroupType, 1);
                    }
                    else
                    {
                        Array.Resize(ref this.GroupType, this.GroupType.Length + 1);
                    }
                    this.GroupType[this.GroupType.Length - 1] = tipoGrupo;
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Same append pattern for GroupsPersons, fed by ConsultaGrupo during loading and by
            /// NuevoGrupo.
            /// </summary>
            public bool AgregaGrupoPersona(GrupoPersonaEBS grupoPersona)
            {
                try
                {
                    if (this.GroupsPersons == null)
                    {
                        Array.Resize(ref this.GroupsPersons, 1);
                    }
                    else
                    {
                        Array.Resize(ref this.GroupsPersons, this.GroupsPersons.Length + 1);
                    }
                    this.GroupsPersons[this.GroupsPersons.Length - 1] = grupoPersona;
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Grows the caller's array through the ref parameter and puts a freshly built name in
            /// the new last slot. Starting from null, two calls give a length-1 and then a length-2
            /// array, each call reallocating and copying. Neither this.Nombres nor the database is
            /// touched.
            /// </summary>
            public bool GeneraNombreArray(ref NombrePersonaEBS[] NombresArray,string tipoNombre, string nombre, string personaId, string id=null)
            {
                
                if (NombresArray == null)
                {
                    Array.Resize(ref NombresArray, 1);
                }
                else
                {
                    Array.Resize(ref NombresArray, NombresArray.Length + 1);
                }
                NombresArray[NombresArray.Length - 1] = GeneraNombre(tipoNombre,nombre,personaId,id);
                return true;
            }
            /// <summary>
            /// Credential counterpart of GeneraNombreArray, used by ConsultaCredenciales to collect
            /// rows into a local array.
            /// </summary>
            public bool GeneraCredencialArray(ref CredencialPersonaEBS[] CredencialesArray,string nombreCredencial, string clave, string personaId, string id=null)
            {
                
                if (CredencialesArray == null)
                {
                    Array.Resize(ref CredencialesArray, 1);
                }
                else
                {
                    Array.Resize(ref CredencialesArray, CredencialesArray.Length + 1);
                }
                CredencialesArray[CredencialesArray.Length - 1] = GeneraCredencial(nombreCredencial, clave, personaId, id);
                return true;
            }

            /// <summary>
            /// Builds a name object in memory only; id defaults to null and holds a RowId only when
            /// the caller passes one, as ConsultaNombres does.
            /// </summary>
            public NombrePersonaEBS GeneraNombre(string tipoNombre, string nombre, string personaId, string id = null)
            {
                NombrePersonaEBS Nombre = new NombrePersonaEBS();
                Nombre.TipoNombre = tipoNombre;
                Nombre.Nombre = nombre;
                Nombre.PersonaId = personaId;
                Nombre.Id = id;
                return Nombre;
            }
            /// <summary>
            /// Credential counterpart of GeneraNombre; nothing is inserted, and the id is null
            /// unless passed, as ConsultaCredenciales does with the RowId.
            /// </summary>
            public CredencialPersonaEBS GeneraCredencial(string nombreCredencial, string clave, string personaId, string id = null)
            {
                CredencialPersonaEBS Credencial = new CredencialPersonaEBS();
                Credencial.Id = id;
                Credencial.NombreCredencial = nombreCredencial;
                Credencial.Clave = clave;
                Credencial.PersonaId = personaId;
                return Credencial;
            }
            /// <summary>
            /// An existing type returns true without any change; only a new one is inserted, read
            /// back for its RowId and appended to PersonsType. False means an exception occurred on
            /// the insert path.
            /// </summary>
            public bool NuevoTipoPersona(string tipoPersona)
            {
                try
                {
                    string tPId = TipoPersonaId(tipoPersona);
                    if (tPId == null)
                    {                       
                        CreateTablesEBS.Registro r = new CreateTablesEBS.Registro(this.Tablas["TIPO_PERSONA"]);
                        CreateTablesEBS ct = new CreateTablesEBS("Core", "Admin");
                        r["TIPO"] = tipoPersona;
                        ct.Insert(r, this.RutaDB);
                        tPId = TipoPersonaId(tipoPersona);
                        AgregaTipoPersona(ConsultaTipoPersona(tPId));
                    }
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Same insert-if-missing flow for group types, so repeated calls with CLIENTE add
            /// nothing after the first.
            /// </summary>
            public bool NuevoTipoGrupo(string tipoGrupo)
            {
                try
                {
                    string tGId = TipoGrupoId(tipoGrupo);
                    if (tGId == null)
                    {
                        CreateTablesEBS.Registro r = new CreateTablesEBS.Registro(this.Tablas["TIPO_GRUPO"]);
                        CreateTablesEBS ct = new CreateTablesEBS("Core", "Admin");
                        r["TIPO"] = tipoGrupo;
                        ct.Insert(r, this.RutaDB);
                        tGId = TipoGrupoId(tipoGrupo);
                        AgregaTipoGrupo(ConsultaTipoGrupo(tGId));
                    }
                    return true;
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Inserts a group only when none with that name and type pair exists, then reads it
            /// back through ConsultaGrupo so the cached object carries its resolved person type and
            /// group type. An existing group returns true without being appended again.
            /// </summary>
            public bool NuevoGrupo(string grupoName, string tipoPersonaId, string tipoGrupoId)
            {
                try
                {
                    string grupoPersonaId = GrupoPersonaId(grupoName, tipoPersonaId, tipoGrupoId);
                    if (grupoPersonaId == null)
                    {
                        CreateTablesEBS.Registro r = new CreateTablesEBS.Registro(this.Tablas["GRUPO_PERSONA_EBS"]);
                        CreateTablesEBS ct = new CreateTablesEBS("Core", "Admin");
                        r["GRUPO_NAME"] = grupoName;
                        r["TIPO_PERSONA_ID"] = tipoPersonaId;
                        r["TIPO_GRUPO_ID"] = tipoGrupoId;
                        ct.Insert(r, this.RutaDB);
                        grupoPersonaId = GrupoPersonaId(grupoName, tipoPersonaId, tipoGrupoId);
                        AgregaGrupoPersona(ConsultaGrupo(grupoPersonaId));                        
                    }
                    return true;
                }
                catch { }
                return false;
            }

            /// <summary>
            /// Trace of NuevaPersona's steps, one per line; it is never cleared, so the message box
            /// shown on failure also lists the steps of every earlier call.
            /// </summary>
            string LogNuevaPersona = "";
            public void Log(string log)
            {
                LogNuevaPersona = LogNuevaPersona + "\r\n" + log;
            }
            /// <summary>
            /// Finds or inserts the person row, inserts each supplied name and credential not
            /// already stored, and appends a PersonaEBS to Persons. Persons gains an entry on every
            /// call that reaches the end, even when the person already existed. The object keeps
            /// the caller's arrays as given, so their Id fields are not filled from the database.
            /// </summary>
            public bool NuevaPersona(string PersonName, string GroupPersonId, NombrePersonaEBS[] PersonNames, CredencialPersonaEBS[] PersonCredencials)
            {
                try
                {
                    string PersonId = PersonaId(PersonName, GroupPersonId);
                    if (PersonId == null)
                    {
                        Log("Insertando Persona");
                        CreateTablesEBS.Registro r = new CreateTablesEBS.Registro(this.Tablas["PERSONA_EBS"]);
                        CreateTablesEBS ct = new CreateTablesEBS("Core", "Admin");
                        r["PERSONA_NAME"] = PersonName;
                        r["GRUPO_PERSONA_ID"] = GroupPersonId;
                        ct.Insert(r, this.RutaDB);
                    }                    
                    // Looking the id up again covers both branches: it returns the existing RowId
                    // or the one just assigned by the insert.
                    PersonId = PersonaId(PersonName, GroupPersonId);
                    PersonaEBS persona = new PersonaEBS();
                    persona.Name = PersonName;
                    // GroupPersonId is not checked beforehand; if no group row matches,
                    // ConsultaGrupo returns null and the person carries no group.
                    persona.GrupoPersona = ConsultaGrupo(GroupPersonId);
                    persona.Id = PersonId;
                    Log("Insertando Nombres");
                    if (PersonNames != null)
                    {
                        for (int i = 0; i < PersonNames.Length; i++)
                        {
                            // NuevoNombre returns false for names already stored, and that result
                            // is not checked, so stored names are skipped without notice.
                            NuevoNombre(PersonNames[i].TipoNombre, PersonNames[i].Nombre, PersonId);
                        }
                    }
                    
                    Log("Insertando Credenciales");
                    if (PersonCredencials != null)
                    {
                        for (int i = 0; i < PersonCredencials.Length; i++)
                        {
                            NuevaCredencial(PersonCredencials[i].NombreCredencial, PersonCredencials[i].Clave, PersonId);
                        }
                    }
                    Log("Agregar nombres");
                    persona.Nombre = PersonNames;
                    persona.Credencial = PersonCredencials;
                    AgregaPersona(persona);
                    return true;
                }
                catch (Exception e)
                {
                    // On failure the exception message joins the log and the whole log is shown to
                    // the user before false is returned.
                    Log(e.Message);
                    MessageBox.Show(LogNuevaPersona);
                }
                return false;
            }
            /// <summary>
            /// Returns true only when a new row is inserted; an identical stored name or any
            /// exception gives false. The new name, with the RowId read back after the insert, is
            /// appended to Nombres.
            /// </summary>
            public bool NuevoNombre(string tipoNombre, string nombre, string personaId)
            {
                try
                {
                    string nombreId = NombreId(tipoNombre, nombre, personaId);
                    if (nombreId == null)
                    {
                        CreateTablesEBS.Registro r = new CreateTablesEBS.Registro(this.Tablas["NOMBRE_PERSONA_EBS"]);
                        CreateTablesEBS ct = new CreateTablesEBS("Core", "Admin");
                        r["TIPO_NOMBRE"] = tipoNombre;
                        r["NOMBRE"] = nombre;
                        r["PERSONA_ID"] = personaId;
                        ct.Insert(r, this.RutaDB);
                        nombreId = NombreId(tipoNombre, nombre, personaId);
                        if (this.Nombres == null)
                        {
                            Array.Resize(ref this.Nombres, 1);
                        }
                        else
                        {
                            Array.Resize(ref this.Nombres, this.Nombres.Length + 1);
                        }
                        this.Nombres[this.Nombres.Length - 1] = new NombrePersonaEBS();
                        this.Nombres[this.Nombres.Length - 1].Id = nombreId;
                        this.Nombres[this.Nombres.Length - 1].TipoNombre = tipoNombre;
                        this.Nombres[this.Nombres.Length - 1].Nombre = nombre;
                        this.Nombres[this.Nombres.Length - 1].PersonaId = personaId;
                        return true;
                    }
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Same pattern for credentials; the cached copy here carries the RowId read back after
            /// the insert, unlike the credential objects NuevaPersona keeps on the person.
            /// </summary>
            public bool NuevaCredencial(string nombreCredencial, string clave, string personaId)
            {
                try
                {
                    string credencialId = CredencialId(nombreCredencial, clave, personaId);
                    if (credencialId == null)
                    {
                        CreateTablesEBS.Registro r = new CreateTablesEBS.Registro(this.Tablas["CREDENCIAL_PERSONA_EBS"]);
                        CreateTablesEBS ct = new CreateTablesEBS("Core", "Admin");
                        r["NOMBRE_CREDENCIAL"] = nombreCredencial;
                        r["CLAVE"] = clave;
                        r["PERSONA_ID"] = personaId;
                        ct.Insert(r, this.RutaDB);
                        credencialId = CredencialId(nombreCredencial, clave, personaId);
                        if (this.Credenciales == null)
                        {
                            Array.Resize(ref this.Credenciales, 1);
                        }
                        else
                        {
                            Array.Resize(ref this.Credenciales, this.Credenciales.Length + 1);
                        }
                        this.Credenciales[this.Credenciales.Length - 1] = new CredencialPersonaEBS();
                        this.Credenciales[this.Credenciales.Length - 1].Id = credencialId;
                        this.Credenciales[this.Credenciales.Length - 1].NombreCredencial = nombreCredencial;
                        this.Credenciales[this.Credenciales.Length - 1].Clave = clave;
                        this.Credenciales[this.Credenciales.Length - 1].PersonaId = personaId;
                        return true;
                    }
                }
                catch { }
                return false;
            }
            /// <summary>
            /// Assembles a complete person from the person row, its group with both types, and all
            /// its names and credentials, which means several queries per person; CargaPersonas
            /// runs this for every row. An unknown id or any exception returns null.
            /// </summary>
            public PersonaEBS ConsultaPersona(string personaId)
            {
                PersonaEBS persona = new PersonaEBS();
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM PERSONA_EBS WHERE RowId=" + personaId);
                    if (dt.Rows.Count > 0)
                    {
                        persona.Id = Convert.ToString(dt.Rows[0]["RowId"]).Trim();
                        persona.Name = Convert.ToString(dt.Rows[0]["PERSONA_NAME"]).Trim();
                        persona.GrupoPersona = ConsultaGrupo(Convert.ToString(dt.Rows[0]["GRUPO_PERSONA_ID"]).Trim());
                        persona.Nombre = ConsultaNombres(persona.Id);
                        persona.Credencial = ConsultaCredenciales(persona.Id);
                        return persona;
                    }
                }
                catch { }
                return null;
            }


            /// <summary>
            /// Reads one group row and resolves TIPO_PERSONA_ID and TIPO_GRUPO_ID into objects; a
            /// type that cannot be found leaves that property null without failing the group.
            /// </summary>
            public GrupoPersonaEBS ConsultaGrupo(string grupoId)
            {
                GrupoPersonaEBS GrupoPersona = new GrupoPersonaEBS();
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM GRUPO_PERSONA_EBS WHERE RowId=" + grupoId);
                    if (dt.Rows.Count > 0)
                    {
                        GrupoPersona.Id = Convert.ToString(dt.Rows[0]["RowId"]).Trim();
                        GrupoPersona.Name = Convert.ToString(dt.Rows[0]["GRUPO_NAME"]).Trim();
                        GrupoPersona.TipoPersona = ConsultaTipoPersona(Convert.ToString(dt.Rows[0]["TIPO_PERSONA_ID"]).Trim());
                        GrupoPersona.TipoGrupo = ConsultaTipoGrupo(Convert.ToString(dt.Rows[0]["TIPO_GRUPO_ID"]).Trim());

                        return GrupoPersona;
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Collects every name row of a person through GeneraNombreArray; a person with no
            /// names yields null rather than an empty array, so callers must test for null.
            /// </summary>
            public NombrePersonaEBS[] ConsultaNombres(string personaId)
            {
                NombrePersonaEBS[] nombres = null;
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM NOMBRE_PERSONA_EBS WHERE PERSONA_ID=" + personaId);
                    if (dt.Rows.Count > 0)
                    {
                        for (int i = 0; i < dt.Rows.Count; i++)
                        {
                            GeneraNombreArray(ref nombres,Convert.ToString(dt.Rows[i]["TIPO_NOMBRE"]).Trim(), Convert.ToString(dt.Rows[i]["NOMBRE"]).Trim(), Convert.ToString(dt.Rows[i]["PERSONA_ID"]).Trim(), Convert.ToString(dt.Rows[i]["RowId"]).Trim());
                        }                        
                    }
                    return nombres;
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Same as ConsultaNombres for credentials: null when there are none, and each element
            /// carries its RowId.
            /// </summary>
            public CredencialPersonaEBS[] ConsultaCredenciales(string personaId)
            {
                CredencialPersonaEBS[] credenciales = null;
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM CREDENCIAL_PERSONA_EBS WHERE PERSONA_ID=" + personaId);
                    if (dt.Rows.Count > 0)
                    {
                        for (int i = 0; i < dt.Rows.Count; i++)
                        {
                            GeneraCredencialArray(ref credenciales, Convert.ToString(dt.Rows[i]["NOMBRE_CREDENCIAL"]).Trim(), Convert.ToString(dt.Rows[i]["CLAVE"]).Trim(), Convert.ToString(dt.Rows[i]["PERSONA_ID"]).Trim(), Convert.ToString(dt.Rows[i]["RowId"]).Trim());
                        }
                    }
                    return credenciales;
                }
                catch { }
                return null;
            }

            /// <summary>
            /// Reads one TIPO_PERSONA row by RowId; TipoPersona receives the trimmed TIPO text.
            /// </summary>
            public TipoPersonaEBS ConsultaTipoPersona(string tipoPersonaId)
            {
                TipoPersonaEBS tipoPersona = null;
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM TIPO_PERSONA WHERE RowId=" + tipoPersonaId);
                    if (dt.Rows.Count > 0)
                    {
                        tipoPersona = new TipoPersonaEBS();
                        tipoPersona.Id = Convert.ToString(dt.Rows[0]["RowId"]).Trim();
                        tipoPersona.TipoPersona = Convert.ToString(dt.Rows[0]["TIPO"]).Trim();
                        return tipoPersona;
                    }
                }
                catch { }
                return null;
            }
            /// <summary>
            /// Same read for TIPO_GRUPO; an unknown id or any exception returns null.
            /// </summary>
            public TipoGrupoEBS ConsultaTipoGrupo(string tipoGrupoId)
            {
                TipoGrupoEBS tipoGrupo = null;
                try
                {
                    AccessControl ac = new AccessControl();
                    string cnn = ac.Access_Conexion(this.RutaDB);
                    DataTable dt = ac.Access_QueryExe(cnn, "SELECT * FROM TIPO_GRUPO WHERE RowId=" + tipoGrupoId);
                    if (dt.Rows.Count > 0)
                    {
                        tipoGrupo = new TipoGrupoEBS();
                        tipoGrupo.Id = Convert.ToString(dt.Rows[0]["RowId"]).Trim();
                        tipoGrupo.TipoGrupo = Convert.ToString(dt.Rows[0]["TIPO"]).Trim();
                        return tipoGrupo;
                    }
                }
                catch { }
                return null;
            }


            /// <summary>
            /// Loads all person types into PersonsType, or on an empty table seeds FISICA and
            /// MORAL, which NuevoTipoPersona also appends. Only the RowId of each listed row is
            /// used; ConsultaTipoPersona re-reads the full row.
            /// </summary>
            private bool CargaTipoPersonas()
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    ConUserDB = ac.Access_Conexion(this.RutaDB);
                    DataTable tabla = new DataTable();
                    tabla = ac.Access_QueryExe(ConUserDB, QueryTipoPersona);
                    if (tabla.Rows.Count > 0)
                    {
                        for (int i = 0; i < tabla.Rows.Count; i++)
                        {
                            AgregaTipoPersona(ConsultaTipoPersona(Convert.ToString(tabla.Rows[i]["RowId"]).Trim()));
                        }
                    }
                    else
                    {
                        NuevoTipoPersona("FISICA");
                        NuevoTipoPersona("MORAL");
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    MsjErrorCargaUsuarios = ex.Message;
                    return false;
                }
            }
            /// <summary>
            /// Same as CargaTipoPersonas for group types, seeding CLIENTE and PROVEEDOR on an empty
            /// table.
            /// </summary>
            private bool CargaTipoGrupos()
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    ConUserDB = ac.Access_Conexion(this.RutaDB);
                    DataTable tabla = new DataTable();
                    tabla = ac.Access_QueryExe(ConUserDB, QueryTipoGrupo);
                    if (tabla.Rows.Count > 0)
                    {
                        for (int i = 0; i < tabla.Rows.Count; i++)
                        {
                            AgregaTipoGrupo(ConsultaTipoGrupo(Convert.ToString(tabla.Rows[i]["RowId"]).Trim()));
                        }
                    }
                    else
                    {
                        NuevoTipoGrupo("CLIENTE");
                        NuevoTipoGrupo("PROVEEDOR");
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    MsjErrorCargaUsuarios = ex.Message;
                    return false;
                }
            }
            /// <summary>
            /// Loads all groups, or on an empty table seeds two general groups, both with the
            /// FISICA person type, one for each group type. The seed relies on the FISICA, CLIENTE
            /// and PROVEEDOR rows that the two earlier loaders create.
            /// </summary>
            private bool CargaGrupoPersonas()
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    ConUserDB = ac.Access_Conexion(this.RutaDB);
                    DataTable tabla = new DataTable();
                    tabla = ac.Access_QueryExe(ConUserDB, QueryGrupoPersona);
                    if (tabla.Rows.Count > 0)
                    {
                        for (int i = 0; i < tabla.Rows.Count; i++)
                        {
                            AgregaGrupoPersona(ConsultaGrupo(Convert.ToString(tabla.Rows[i]["RowId"]).Trim()));
                        }
                    }
                    else
                    {
                        NuevoGrupo("CLIENTE PUBLICO EN GENERAL", TipoPersonaId("FISICA"), TipoGrupoId("CLIENTE"));
                        NuevoGrupo("PROVEEDOR PUBLICO EN GENERAL", TipoPersonaId("FISICA"), TipoGrupoId("PROVEEDOR"));
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    MsjErrorCargaUsuarios = ex.Message;
                    return false;
                }
            }
            /// <summary>
            /// Loads every person through ConsultaPersona; unlike the type and group loaders it
            /// seeds nothing, so with an empty table Persons stays null.
            /// </summary>
            private bool CargaPersonas()
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    ConUserDB = ac.Access_Conexion(this.RutaDB);
                    DataTable tabla = new DataTable();
                    tabla = ac.Access_QueryExe(ConUserDB, QueryPersona);
                    if (tabla.Rows.Count > 0)
                    {
                        PersonaEBS persona;
                        for (int i = 0; i < tabla.Rows.Count; i++)
                        {
                            persona = new PersonaEBS();
                            persona = ConsultaPersona(Convert.ToString(tabla.Rows[i]["RowId"]).Trim());
                            AgregaPersona(persona);
                        }
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    MsjErrorCargaUsuarios = ex.Message;
                    return false;
                }
            }
            /// <summary>
            /// Builds credentials straight from the listing rows, trimming each value, without a
            /// second query per row. These are the same rows already attached to persons by
            /// CargaPersonas, collected here in one flat array.
            /// </summary>
            private bool CargaCredenciales()
            {
                try
                {
                    AccessControl ac = new AccessControl();
                    ConUserDB = ac.Access_Conexion(this.RutaDB);
                    DataTable tabla = new DataTable();
                    tabla = ac.Access_QueryExe(ConUserDB, QueryCredencialPersona);
                    if (tabla.Rows.Count > 0)
                    {
                        CredencialPersonaEBS Credencial;
                        for (int i = 0; i < tabla.Rows.Count; i++)
                        {
                            Credencial = new CredencialPersonaEBS();
                            Credencial.Id = Convert.ToString(tabla.Rows[i]["RowId"]).Trim();
                            Credencial.Clave = Convert.ToString(tabla.Rows[i]["CLAVE"]).Trim();
                            Credencial.NombreCredencial = Convert.ToString(tabla.Rows[i]["NOMBRE_CREDENCIAL"]).Trim();
                            Credencial.PersonaId = Convert.ToString(tabla.Rows[i]["PERSONA_ID"]).Trim();
                            AgregaCredencial(Credencial);
                        }
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    MsjErrorCargaUsuarios = ex.Message;
                    return false;
                }
            }
        }

    }
}
