// A stand-in for the Microsoft Jet 4.0 / ACE 12.0 OleDb engine, which can't be had under Mono
// (Mono has no OleDb). It takes the Jet SQL the program sends, as Jet takes it, and hands the work
// to SQLite through Mono.Data.Sqlite, rewriting only where SQLite differs from Jet.
//
// How Jet's ways are kept in SQLite:
// - Each column keeps its Jet type as its SQLite declared type (JETCOUNTER INTEGER, JETINT,
//   JETDOUBLE, JETDATE, JETCHAR(n), JETTEXT), so every table describes itself, also after
//   ALTER TABLE and SELECT ... INTO. Text columns are COLLATE NOCASE: Jet compares and sorts text
//   without regard to case.
// - AUTOINCREMENT: an INSERT that leaves the column out gets the next number, kept per table and
//   column in the side table __jet_seq of the same file. Numbers are not reused after a DELETE (as
//   in Jet), and start again at 1 when the table is dropped and created again.
// - DATE values are stored as sortable text 'yyyy-MM-dd HH:mm:ss'. CDate('text') and quoted text
//   given to a DATE column (INSERT values, UPDATE SET) are read in the current culture.
// - Values come back typed as Jet gives them: Int32, Double, DateTime, String, or DBNull.
// - No SQLite handle is kept between calls: each Fill or schema call opens the file and closes it.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;

namespace JetStandIn
{
    public static class JetSchemaGuid
    {
        public static readonly Guid Tables = new Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d");
        public static readonly Guid Columns = new Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d");
        public static readonly Guid Primary_Keys = new Guid("c8b522c5-5cf3-11ce-ade5-00aa0044773d");
    }

    public class JetConnection
    {
        string connectionString = "";
        string file; // the database file while the connection is open, null while closed

        public JetConnection() { }
        public JetConnection(string connectionString) { ConnectionString = connectionString; }

        public string ConnectionString
        {
            get { return connectionString; }
            set
            {
                if (file != null)
                    throw new InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.");
                connectionString = value ?? "";
            }
        }

        internal bool IsOpen { get { return file != null; } }

        public void Open()
        {
            if (file != null)
                throw new InvalidOperationException("The connection was not closed. The connection's current state is open.");
            string source = null;
            foreach (string part in connectionString.Split(';'))
            {
                int eq = part.IndexOf('=');
                if (eq > 0 && part.Substring(0, eq).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase))
                    source = part.Substring(eq + 1).Trim();
            }
            if (string.IsNullOrEmpty(source))
                throw new InvalidOperationException("The connection string has no Data Source.");
            string found = FindFile(source);
            if (found == null)
                throw new FileNotFoundException("Could not find file '" + source + "'.", source);
            file = found;
        }

        public void Close() { file = null; }

        // SQLite is native and gets the raw string, so map '\' to '/' here and, as MONO_IOMAP=all
        // does for Mono's own file calls, take a path part case-insensitively when it is not exact.
        static string FindFile(string source)
        {
            string path = Path.GetFullPath(source.Replace('\\', '/'));
            string found = "/";
            foreach (string part in path.Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries))
            {
                string name = part;
                try
                {
                    string[] names = Directory.GetFileSystemEntries(found).Select(Path.GetFileName).ToArray();
                    name = names.FirstOrDefault(n => n == part)
                        ?? names.FirstOrDefault(n => string.Equals(n, part, StringComparison.OrdinalIgnoreCase));
                    if (name == null) return null;
                }
                catch (UnauthorizedAccessException) { }
                catch (IOException) { return null; }
                found = Path.Combine(found, name);
            }
            return File.Exists(found) ? found : null;
        }

        internal SqliteConnection OpenDatabase()
        {
            if (file == null)
                throw new InvalidOperationException("The connection's current state is closed.");
            var b = new SqliteConnectionStringBuilder { DataSource = file, FailIfMissing = true, DefaultTimeout = 30 };
            var db = new SqliteConnection(b.ToString());
            db.Open();
            return db;
        }

        public DataTable GetSchema(string collection) { return GetSchema(collection, null); }

        public DataTable GetSchema(string collection, string[] restrictions)
        {
            if (string.Equals(collection, "Tables", StringComparison.OrdinalIgnoreCase))
                return GetOleDbSchemaTable(JetSchemaGuid.Tables, restrictions);
            if (string.Equals(collection, "Columns", StringComparison.OrdinalIgnoreCase))
                return GetOleDbSchemaTable(JetSchemaGuid.Columns, restrictions);
            throw new ArgumentException("The requested collection (" + collection + ") is not defined.");
        }

        public DataTable GetOleDbSchemaTable(Guid schema, object[] restrictions)
        {
            Func<int, string, bool> match = (i, value) =>
            {
                object r = restrictions != null && i < restrictions.Length ? restrictions[i] : null;
                return r == null || r == DBNull.Value || string.Equals(r.ToString(), value, StringComparison.OrdinalIgnoreCase);
            };
            DataTable dt;
            using (SqliteConnection db = OpenDatabase())
            {
                if (schema == JetSchemaGuid.Tables)
                {
                    dt = JetSql.NewTable("Tables", "TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE", "TABLE_GUID:Guid",
                        "DESCRIPTION", "TABLE_PROPID:Int64", "DATE_CREATED:DateTime", "DATE_MODIFIED:DateTime");
                    foreach (string t in JetSql.TableNames(db))
                        if (match(2, t) && match(3, "TABLE"))
                            dt.Rows.Add(null, null, t, "TABLE");
                }
                else if (schema == JetSchemaGuid.Columns)
                {
                    dt = JetSql.NewTable("Columns", "TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME", "COLUMN_GUID:Guid",
                        "COLUMN_PROPID:Int64", "ORDINAL_POSITION:Int64", "COLUMN_HASDEFAULT:Boolean", "COLUMN_DEFAULT", "COLUMN_FLAGS:Int64",
                        "IS_NULLABLE:Boolean", "DATA_TYPE:Int32", "TYPE_GUID:Guid", "CHARACTER_MAXIMUM_LENGTH:Int64",
                        "CHARACTER_OCTET_LENGTH:Int64", "NUMERIC_PRECISION:Int32", "NUMERIC_SCALE:Int16", "DATETIME_PRECISION:Int64",
                        "CHARACTER_SET_CATALOG", "CHARACTER_SET_SCHEMA", "CHARACTER_SET_NAME", "COLLATION_CATALOG", "COLLATION_SCHEMA",
                        "COLLATION_NAME", "DOMAIN_CATALOG", "DOMAIN_SCHEMA", "DOMAIN_NAME", "DESCRIPTION");
                    foreach (string t in JetSql.TableNames(db).Where(t => match(2, t)))
                        foreach (JetSql.Col c in JetSql.Columns(db, t).Where(c => match(3, c.Name)))
                        {
                            bool text = c.Type == JetType.Char || c.Type == JetType.Text;
                            int code = c.Type == JetType.Counter || c.Type == JetType.Int ? 3 : c.Type == JetType.Double ? 5 : c.Type == JetType.Date ? 7 : 130;
                            object length = text ? (object)(long)c.Size : null;
                            object octets = text ? (object)(2L * c.Size) : null;
                            object precision = code == 3 ? (object)10 : code == 5 ? (object)15 : null;
                            dt.Rows.Add(null, null, t, c.Name, null, null, (long)c.Ordinal, c.Default != null, c.Default, null,
                                !c.NotNull && c.PkOrdinal == 0, code, null, length, octets, precision, null,
                                code == 7 ? (object)0L : null);
                        }
                }
                else if (schema == JetSchemaGuid.Primary_Keys)
                {
                    dt = JetSql.NewTable("Primary_Keys", "TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME", "COLUMN_GUID:Guid",
                        "COLUMN_PROPID:Int64", "ORDINAL:Int64", "PK_NAME");
                    foreach (string t in JetSql.TableNames(db).Where(t => match(2, t)))
                        foreach (JetSql.Col c in JetSql.Columns(db, t).Where(c => c.PkOrdinal > 0).OrderBy(c => c.PkOrdinal))
                            dt.Rows.Add(null, null, t, c.Name, null, null, (long)c.PkOrdinal, "PrimaryKey");
                }
                else
                    throw new ArgumentException("The schema rowset " + schema + " is not supported.");
            }
            dt.AcceptChanges();
            return dt;
        }
    }

    public class JetDataAdapter
    {
        readonly string sql;
        readonly JetConnection connection;

        public JetDataAdapter(string sql, JetConnection cn)
        {
            this.sql = sql;
            connection = cn;
        }

        // Like DbDataAdapter.Fill: a closed connection is opened for the call and closed again.
        public int Fill(DataTable table)
        {
            if (table == null) throw new ArgumentNullException("table");
            if (connection == null) throw new InvalidOperationException("Fill: SelectCommand.Connection property has not been initialized.");
            bool wasClosed = !connection.IsOpen;
            if (wasClosed) connection.Open();
            try
            {
                using (SqliteConnection db = connection.OpenDatabase())
                    return JetSql.Execute(db, sql ?? "", table);
            }
            finally
            {
                if (wasClosed) connection.Close();
            }
        }
    }

    enum JetType { None, Counter, Int, Double, Date, Char, Text }

    static class JetSql
    {
        const string Mismatch = "Data type mismatch in criteria expression.";

        internal sealed class Col
        {
            public string Name, Default;
            public JetType Type;
            public int Size, Ordinal, PkOrdinal;
            public bool NotNull;
        }

        enum TK { Word, Name, Str, Num, Sym, Raw }

        sealed class Tok
        {
            public readonly TK K;
            public readonly string V;
            public Tok(TK k, string v) { K = k; V = v; }
            public bool Is(string s) { return (K == TK.Word || K == TK.Sym) && string.Equals(V, s, StringComparison.OrdinalIgnoreCase); }
            public override string ToString()
            {
                return K == TK.Str ? "'" + V.Replace("'", "''") + "'" : K == TK.Name ? "[" + V + "]" : V;
            }
        }

        static Exception Err(string message) { return new InvalidOperationException(message); }

        // ---- running a statement ----

        // Runs one Jet statement; a query fills the table. Returns the rows added to the table.
        internal static int Execute(SqliteConnection db, string sql, DataTable into)
        {
            List<Tok> t = Lex(sql);
            while (t.Count > 0 && t[t.Count - 1].Is(";")) t.RemoveAt(t.Count - 1);
            if (t.Any(x => x.Is(";"))) throw Err("Characters found after end of SQL statement.");
            string verb = t.Count > 0 ? t[0].V.ToUpperInvariant() : "";
            switch (verb)
            {
                case "SELECT":
                    int at = IndexAtTop(t, "INTO", 1);
                    if (at < 0) return Query(db, Text(Common(t)), into);
                    SelectInto(db, t, at);
                    return 0;
                case "INSERT": Insert(db, t); return 0;
                case "UPDATE": Update(db, t); return 0;
                case "DELETE":
                    // Jet also takes DELETE * FROM and DELETE T.* FROM
                    int from = IndexAtTop(t, "FROM", 1);
                    if (from < 0) throw Err("Syntax error in DELETE statement.");
                    Exec(db, "DELETE " + Text(Common(t.Skip(from).ToList())));
                    return 0;
                case "CREATE": CreateTable(db, t); return 0;
                case "DROP":
                    if (t.Count != 3 || !t[1].Is("TABLE")) throw Err("Syntax error in DROP TABLE or DROP INDEX.");
                    Exec(db, "DROP TABLE [" + NameOf(t[2]) + "]");
                    ForgetCounters(db, NameOf(t[2]));
                    return 0;
                case "ALTER": AlterTable(db, t); return 0;
            }
            throw Err("Invalid SQL statement; expected 'DELETE', 'INSERT', 'PROCEDURE', 'SELECT', or 'UPDATE'.");
        }

        static int Query(SqliteConnection db, string sql, DataTable dt)
        {
            using (var cmd = new SqliteCommand(sql, db))
            using (SqliteDataReader r = cmd.ExecuteReader())
            {
                int n = r.FieldCount;
                var names = new string[n];
                var types = new JetType[n];
                for (int i = 0; i < n; i++)
                {
                    names[i] = r.GetName(i);
                    types[i] = TypeOf(r.GetDataTypeName(i));
                }
                var rows = new List<object[]>();
                while (r.Read())
                {
                    var v = new object[n];
                    for (int i = 0; i < n; i++) v[i] = r.IsDBNull(i) ? null : r.GetValue(i);
                    rows.Add(v);
                }
                var cols = new DataColumn[n];
                var taken = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                for (int i = 0; i < n; i++)
                {
                    string name = names[i];
                    for (int k = 1; taken.Contains(name); k++) name = names[i] + k;
                    taken.Add(name);
                    Type type = ClrType(types[i], rows.Select(v => v[i]).Where(v => v != null).ToList());
                    cols[i] = dt.Columns.Contains(name) ? dt.Columns[name] : dt.Columns.Add(name, type);
                }
                dt.BeginLoadData();
                foreach (object[] v in rows)
                {
                    DataRow row = dt.NewRow();
                    for (int i = 0; i < n; i++) row[cols[i]] = Convert(v[i], cols[i].DataType);
                    dt.Rows.Add(row);
                    row.AcceptChanges();
                }
                dt.EndLoadData();
                return rows.Count;
            }
        }

        // The .NET type of a result column: by its Jet type, or for an expression (COUNT(*) ...)
        // by the values SQLite gave.
        static Type ClrType(JetType type, List<object> values)
        {
            switch (type)
            {
                case JetType.Counter:
                case JetType.Int: return typeof(int);
                case JetType.Double: return typeof(double);
                case JetType.Date: return typeof(DateTime);
                case JetType.Char:
                case JetType.Text: return typeof(string);
            }
            if (values.Count > 0 && values.All(v => v is long))
                return values.All(v => (long)v >= int.MinValue && (long)v <= int.MaxValue) ? typeof(int) : typeof(long);
            if (values.Count > 0 && values.All(v => v is long || v is double)) return typeof(double);
            if (values.Count > 0 && values.All(v => v is byte[])) return typeof(byte[]);
            return typeof(string);
        }

        static object Convert(object v, Type type)
        {
            if (v == null) return DBNull.Value;
            if (type == typeof(DateTime))
            {
                DateTime d;
                string s = v as string;
                if (s != null && DateTime.TryParseExact(s, new[] { "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd" }, CultureInfo.InvariantCulture, DateTimeStyles.None, out d))
                    return d;
                return DBNull.Value;
            }
            if (type == typeof(string)) return System.Convert.ToString(v, CultureInfo.InvariantCulture);
            if (type == typeof(byte[])) return v;
            try { return System.Convert.ChangeType(v, type, CultureInfo.InvariantCulture); }
            catch (Exception) { return DBNull.Value; }
        }

        // SELECT ... INTO New FROM ...: the new table gets the result's columns with their Jet types.
        static void SelectInto(SqliteConnection db, List<Tok> t, int at)
        {
            if (at + 1 >= t.Count) throw Err("Syntax error in query.");
            string target = NameOf(t[at + 1]);
            string select = Text(Common(t.Take(at).Concat(t.Skip(at + 2)).ToList()));
            var defs = new List<string>();
            using (var cmd = new SqliteCommand(select, db))
            using (SqliteDataReader r = cmd.ExecuteReader())
                for (int i = 0; i < r.FieldCount; i++)
                {
                    string decl = r.GetDataTypeName(i) ?? "";
                    JetType type = TypeOf(decl);
                    defs.Add("[" + r.GetName(i) + "] " + (type == JetType.None ? "" : decl)
                        + (type == JetType.Char || type == JetType.Text ? " COLLATE NOCASE" : ""));
                }
            Exec(db, "CREATE TABLE [" + target + "] (" + string.Join(", ", defs) + ")");
            ForgetCounters(db, target);
            Exec(db, "INSERT INTO [" + target + "] " + select);
        }

        static void Insert(SqliteConnection db, List<Tok> t)
        {
            if (t.Count < 4 || !t[1].Is("INTO")) throw Err("Syntax error in INSERT INTO statement.");
            string table = NameOf(t[2]);
            List<Col> cols = Columns(db, table);
            int i = 3;
            List<string> names;
            if (t[i].Is("("))
            {
                int e = Closing(t, i);
                names = Split(t, i + 1, e).Select(x => x.Count == 1 ? NameOf(x[0]) : NameOf(x[x.Count - 1])).ToList();
                i = e + 1;
            }
            else
                names = cols.Select(c => c.Name).ToList();
            if (i >= t.Count || !t[i].Is("VALUES"))
            {
                Exec(db, Text(Common(t))); // INSERT INTO ... SELECT
                return;
            }
            if (i + 1 >= t.Count || !t[i + 1].Is("(") || Closing(t, i + 1) != t.Count - 1)
                throw Err("Syntax error in INSERT INTO statement.");
            List<List<Tok>> values = Split(t, i + 2, t.Count - 1);
            if (values.Count != names.Count) throw Err("Number of query values and destination fields are not the same.");
            var outNames = names.Select(n => "[" + n + "]").ToList();
            var outValues = new List<string>();
            for (int k = 0; k < names.Count; k++)
                outValues.Add(Value(Find(cols, names[k]), values[k]));
            Exec(db, "BEGIN IMMEDIATE");
            try
            {
                foreach (Col c in cols.Where(c => c.Type == JetType.Counter && !names.Any(n => Same(n, c.Name))))
                {
                    outNames.Add("[" + c.Name + "]");
                    outValues.Add(NextCounter(db, table, c.Name).ToString(CultureInfo.InvariantCulture));
                }
                Exec(db, "INSERT INTO [" + table + "] (" + string.Join(", ", outNames) + ") VALUES (" + string.Join(", ", outValues) + ")");
                Exec(db, "COMMIT");
            }
            catch
            {
                try { Exec(db, "ROLLBACK"); } catch (SqliteException) { } // SQLite may have rolled back already
                throw;
            }
        }

        static void Update(SqliteConnection db, List<Tok> t)
        {
            if (t.Count < 4 || !t[2].Is("SET"))
            {
                Exec(db, Text(Common(t)));
                return;
            }
            string table = NameOf(t[1]);
            List<Col> cols = Columns(db, table);
            int where = IndexAtTop(t, "WHERE", 3);
            var sets = new List<string>();
            foreach (List<Tok> set in Split(t, 3, where < 0 ? t.Count : where))
            {
                int eq = set.FindIndex(x => x.Is("="));
                if (eq < 1) throw Err("Syntax error in UPDATE statement.");
                sets.Add(Text(set.Take(eq)) + " = " + Value(Find(cols, NameOf(set[eq - 1])), set.Skip(eq + 1).ToList()));
            }
            Exec(db, "UPDATE [" + table + "] SET " + string.Join(", ", sets)
                + (where < 0 ? "" : " " + Text(Common(t.Skip(where).ToList()))));
        }

        // A value given to a column: quoted text becomes a date for a DATE column and a number
        // for a numeric one (text that is no number is Jet's type mismatch).
        static string Value(Col col, List<Tok> v)
        {
            if (col != null && v.Count == 1 && v[0].K == TK.Str)
            {
                string s = v[0].V;
                if (col.Type == JetType.Date) return new Tok(TK.Str, DateText(s)).ToString();
                if (col.Type == JetType.Int || col.Type == JetType.Counter || col.Type == JetType.Double)
                {
                    double d;
                    if (!double.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.CurrentCulture, out d)) throw Err(Mismatch);
                    return col.Type == JetType.Double ? d.ToString("R", CultureInfo.InvariantCulture)
                        : Math.Round(d).ToString("0", CultureInfo.InvariantCulture);
                }
            }
            if (v.Count == 0) throw Err("Syntax error in query expression.");
            return Text(Common(v));
        }

        static long NextCounter(SqliteConnection db, string table, string col)
        {
            Exec(db, "CREATE TABLE IF NOT EXISTS __jet_seq (tbl TEXT COLLATE NOCASE, col TEXT COLLATE NOCASE, seq INTEGER, PRIMARY KEY (tbl, col))");
            string key = "tbl = " + Quote(table) + " AND col = " + Quote(col);
            long next;
            using (var cmd = new SqliteCommand("SELECT MAX(IFNULL((SELECT seq FROM __jet_seq WHERE " + key + "), 0), IFNULL((SELECT MAX([" + col + "]) FROM [" + table + "]), 0))", db))
                next = System.Convert.ToInt64(cmd.ExecuteScalar(), CultureInfo.InvariantCulture) + 1;
            Exec(db, "INSERT OR REPLACE INTO __jet_seq (tbl, col, seq) VALUES (" + Quote(table) + ", " + Quote(col) + ", " + next + ")");
            return next;
        }

        static void ForgetCounters(SqliteConnection db, string table)
        {
            if (TableNames(db, true).Contains("__jet_seq"))
                Exec(db, "DELETE FROM __jet_seq WHERE tbl = " + Quote(table));
        }

        static void CreateTable(SqliteConnection db, List<Tok> t)
        {
            if (t.Count < 6 || !t[1].Is("TABLE") || !t[3].Is("(") || Closing(t, 3) != t.Count - 1)
                throw Err("Syntax error in CREATE TABLE statement.");
            string table = NameOf(t[2]);
            var defs = new List<string>();
            foreach (List<Tok> item in Split(t, 4, t.Count - 1))
            {
                if (item.Count > 0 && (item[0].Is("PRIMARY") || item[0].Is("CONSTRAINT") || item[0].Is("UNIQUE")))
                    defs.Add(Text(item));
                else
                    defs.Add(ColumnDef(item));
            }
            Exec(db, "CREATE TABLE [" + table + "] (" + string.Join(", ", defs) + ")");
            ForgetCounters(db, table);
        }

        static void AlterTable(SqliteConnection db, List<Tok> t)
        {
            if (t.Count < 5 || !t[1].Is("TABLE")) throw Err("Syntax error in ALTER TABLE statement.");
            string table = NameOf(t[2]);
            int i = t[4].Is("COLUMN") ? 5 : 4;
            if (t[3].Is("ADD"))
                Exec(db, "ALTER TABLE [" + table + "] ADD COLUMN " + ColumnDef(t.Skip(i).ToList()));
            else if (t[3].Is("DROP") && i == t.Count - 1)
                Exec(db, "ALTER TABLE [" + table + "] DROP COLUMN [" + NameOf(t[i]) + "]");
            else
                throw Err("Syntax error in ALTER TABLE statement.");
        }

        // "name TYPE[(n)] [NOT NULL ...]" with the Jet type kept as the declared type.
        static string ColumnDef(List<Tok> item)
        {
            if (item.Count < 2 || item[1].K != TK.Word) throw Err("Syntax error in field definition.");
            int i = 2;
            string size = null;
            if (i < item.Count && item[i].Is("("))
            {
                int e = Closing(item, i);
                size = string.Concat(item.Skip(i + 1).Take(e - i - 1).Select(x => x.V));
                i = e + 1;
            }
            string decl;
            switch (item[1].V.ToUpperInvariant())
            {
                case "AUTOINCREMENT": case "COUNTER": decl = "JETCOUNTER INTEGER"; break;
                case "INT": case "INTEGER": case "LONG": decl = "JETINT"; break;
                case "DOUBLE": case "FLOAT": decl = "JETDOUBLE"; break;
                case "DATE": case "DATETIME": decl = "JETDATE"; break;
                case "CHAR": case "VARCHAR": case "TEXT":
                    int n;
                    if (size != null && !int.TryParse(size, NumberStyles.None, CultureInfo.InvariantCulture, out n))
                        throw Err("Syntax error in field definition.");
                    decl = size != null ? "JETCHAR(" + size + ") COLLATE NOCASE"
                        : item[1].Is("TEXT") ? "JETTEXT COLLATE NOCASE" : "JETCHAR(255) COLLATE NOCASE";
                    break;
                case "MEMO": case "LONGTEXT": decl = "JETTEXT COLLATE NOCASE"; break;
                default: throw Err("Syntax error in field definition.");
            }
            return "[" + NameOf(item[0]) + "] " + decl + " " + Text(item.Skip(i));
        }

        // ---- the SQL text ----

        // Rewrites any statement may need: CDate('text') becomes the stored date, and text
        // compared with = < > ... is compared without regard to case, as Jet does.
        static List<Tok> Common(List<Tok> t)
        {
            var o = new List<Tok>();
            for (int i = 0; i < t.Count; i++)
            {
                if (t[i].Is("CDate") && i + 3 < t.Count && t[i + 1].Is("(") && t[i + 2].K == TK.Str && t[i + 3].Is(")"))
                {
                    o.Add(new Tok(TK.Str, DateText(t[i + 2].V)));
                    i += 3;
                    continue;
                }
                o.Add(t[i]);
                if (t[i].K == TK.Str && i > 0 && t[i - 1].K == TK.Sym && "= <> != < > <= >=".Split(' ').Contains(t[i - 1].V))
                    o.Add(new Tok(TK.Raw, "COLLATE NOCASE"));
            }
            return o;
        }

        // Date text as Jet reads it (the current culture; a. m./p. m. also as am/pm), stored as
        // sortable text.
        static string DateText(string s)
        {
            DateTime d;
            string[] forms = { s, s.Replace("a. m.", "am").Replace("p. m.", "pm"), s.Replace("am", "a. m.").Replace("pm", "p. m.") };
            foreach (string f in forms)
                if (DateTime.TryParse(f, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, out d)
                    || DateTime.TryParse(f, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out d))
                    return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            throw Err(Mismatch);
        }

        static List<Tok> Lex(string s)
        {
            var t = new List<Tok>();
            int i = 0;
            while (i < s.Length)
            {
                char c = s[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (c == '\'' || c == '"') // Jet takes both quotes for text
                {
                    var sb = new StringBuilder();
                    for (i++; ; i++)
                    {
                        if (i >= s.Length) throw Err("Syntax error in string in query expression.");
                        if (s[i] == c)
                        {
                            if (i + 1 < s.Length && s[i + 1] == c) { sb.Append(c); i++; continue; }
                            i++;
                            break;
                        }
                        sb.Append(s[i]);
                    }
                    t.Add(new Tok(TK.Str, sb.ToString()));
                    continue;
                }
                if (c == '[')
                {
                    int e = s.IndexOf(']', i);
                    if (e < 0) throw Err("Invalid bracketing of name.");
                    t.Add(new Tok(TK.Name, s.Substring(i + 1, e - i - 1)));
                    i = e + 1;
                    continue;
                }
                int b = i;
                if (char.IsLetter(c) || c == '_')
                {
                    while (i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '_')) i++;
                    t.Add(new Tok(TK.Word, s.Substring(b, i - b)));
                    continue;
                }
                if (char.IsDigit(c) || (c == '.' && i + 1 < s.Length && char.IsDigit(s[i + 1])))
                {
                    while (i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '.')) i++;
                    t.Add(new Tok(TK.Num, s.Substring(b, i - b)));
                    continue;
                }
                string two = i + 1 < s.Length ? s.Substring(i, 2) : "";
                if (two == "<>" || two == "<=" || two == ">=" || two == "!=" || two == "||")
                {
                    t.Add(new Tok(TK.Sym, two));
                    i += 2;
                    continue;
                }
                t.Add(new Tok(TK.Sym, c.ToString()));
                i++;
            }
            return t;
        }

        static string Text(IEnumerable<Tok> t) { return string.Join(" ", t.Select(x => x.ToString())); }

        static string Quote(string s) { return new Tok(TK.Str, s).ToString(); }

        static string NameOf(Tok t)
        {
            if (t.K != TK.Word && t.K != TK.Name) throw Err("Syntax error in query. Incomplete query clause.");
            return t.V;
        }

        static bool Same(string a, string b) { return string.Equals(a, b, StringComparison.OrdinalIgnoreCase); }

        static Col Find(List<Col> cols, string name) { return cols.FirstOrDefault(c => Same(c.Name, name)); }

        // Index of the ')' that closes the '(' at i.
        static int Closing(List<Tok> t, int i)
        {
            for (int depth = 0; i < t.Count; i++)
            {
                if (t[i].Is("(")) depth++;
                else if (t[i].Is(")") && --depth == 0) return i;
            }
            throw Err("Syntax error (missing operator) in query expression.");
        }

        // Index of a word outside parentheses, or -1.
        static int IndexAtTop(List<Tok> t, string word, int start)
        {
            for (int i = start, depth = 0; i < t.Count; i++)
            {
                if (t[i].Is("(")) depth++;
                else if (t[i].Is(")")) depth--;
                else if (depth == 0 && t[i].K == TK.Word && t[i].Is(word)) return i;
            }
            return -1;
        }

        // The comma-separated parts of t[from..to) outside parentheses.
        static List<List<Tok>> Split(List<Tok> t, int from, int to)
        {
            var parts = new List<List<Tok>> { new List<Tok>() };
            for (int i = from, depth = 0; i < to; i++)
            {
                if (t[i].Is("(")) depth++;
                else if (t[i].Is(")")) depth--;
                if (depth == 0 && t[i].Is(",")) parts.Add(new List<Tok>());
                else parts[parts.Count - 1].Add(t[i]);
            }
            return parts;
        }

        static void Exec(SqliteConnection db, string sql)
        {
            using (var cmd = new SqliteCommand(sql, db)) cmd.ExecuteNonQuery();
        }

        // ---- the tables in the file ----

        internal static List<string> TableNames(SqliteConnection db, bool all = false)
        {
            var names = new List<string>();
            using (var cmd = new SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' ORDER BY name COLLATE NOCASE", db))
            using (SqliteDataReader r = cmd.ExecuteReader())
                while (r.Read())
                {
                    string name = r.GetString(0);
                    if (all || !(name.StartsWith("sqlite_", StringComparison.OrdinalIgnoreCase) || name.StartsWith("__jet_", StringComparison.OrdinalIgnoreCase)))
                        names.Add(name);
                }
            return names;
        }

        internal static List<Col> Columns(SqliteConnection db, string table)
        {
            var cols = new List<Col>();
            using (var cmd = new SqliteCommand("PRAGMA table_info([" + table + "])", db))
            using (SqliteDataReader r = cmd.ExecuteReader())
                while (r.Read())
                {
                    string decl = r.IsDBNull(2) ? "" : r.GetString(2);
                    int size = 0, open = decl.IndexOf('('), close = decl.IndexOf(')');
                    if (open > 0 && close > open) int.TryParse(decl.Substring(open + 1, close - open - 1), out size);
                    cols.Add(new Col
                    {
                        Ordinal = System.Convert.ToInt32(r.GetValue(0)) + 1,
                        Name = r.GetString(1),
                        Type = TypeOf(decl),
                        Size = size,
                        NotNull = System.Convert.ToInt32(r.GetValue(3)) != 0,
                        Default = r.IsDBNull(4) ? null : System.Convert.ToString(r.GetValue(4)),
                        PkOrdinal = System.Convert.ToInt32(r.GetValue(5)),
                    });
                }
            return cols;
        }

        static JetType TypeOf(string decl)
        {
            decl = (decl ?? "").ToUpperInvariant();
            if (decl.StartsWith("JETCOUNTER")) return JetType.Counter;
            if (decl.StartsWith("JETINT")) return JetType.Int;
            if (decl.StartsWith("JETDOUBLE")) return JetType.Double;
            if (decl.StartsWith("JETDATE")) return JetType.Date;
            if (decl.StartsWith("JETCHAR")) return JetType.Char;
            if (decl.StartsWith("JETTEXT")) return JetType.Text;
            return JetType.None;
        }

        // A schema table; a column is "NAME" (String) or "NAME:Type" (a System type).
        internal static DataTable NewTable(string name, params string[] columns)
        {
            var dt = new DataTable(name) { Locale = CultureInfo.InvariantCulture };
            foreach (string c in columns)
            {
                string[] p = c.Split(':');
                dt.Columns.Add(p[0], p.Length > 1 ? Type.GetType("System." + p[1]) : typeof(string));
            }
            return dt;
        }
    }
}
