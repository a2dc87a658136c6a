// System.Data.OleDb as the program uses it, compiled into EvvaRia as source. Mono has no OleDb,
// so these thin types hand every call to the stand-in for the Jet 4.0 / ACE 12.0 engine in
// stubs/JetStandIn (SQLite underneath). A type declared in the project's own source wins over
// System.Data's type of the same full name.
namespace System.Data.OleDb
{
    public class OleDbConnection : JetStandIn.JetConnection
    {
        public OleDbConnection() { }
        public OleDbConnection(string connectionString) : base(connectionString) { }
    }

    public class OleDbDataAdapter : JetStandIn.JetDataAdapter
    {
        public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection) : base(selectCommandText, selectConnection) { }
    }

    public static class OleDbSchemaGuid
    {
        public static readonly Guid Tables = JetStandIn.JetSchemaGuid.Tables;
        public static readonly Guid Columns = JetStandIn.JetSchemaGuid.Columns;
        public static readonly Guid Primary_Keys = JetStandIn.JetSchemaGuid.Primary_Keys;
    }
}
