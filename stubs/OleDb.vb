' System.Data.OleDb as the program uses it, compiled into CajaV10 as source. Mono has no OleDb,
' so these thin types hand every call to the stand-in for the Jet 4.0 / ACE 12.0 engine in
' stubs/JetStandIn (SQLite underneath). A type declared in the project's own source wins over
' System.Data's type of the same full name (and over EvvaRia's copy of these types).
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits JetStandIn.JetConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits JetStandIn.JetDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            MyBase.New(selectCommandText, selectConnection)
        End Sub
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Private Sub New()
        End Sub

        Public Shared ReadOnly Tables As Global.System.Guid = JetStandIn.JetSchemaGuid.Tables
        Public Shared ReadOnly Columns As Global.System.Guid = JetStandIn.JetSchemaGuid.Columns
        Public Shared ReadOnly Primary_Keys As Global.System.Guid = JetStandIn.JetSchemaGuid.Primary_Keys
    End Class

End Namespace
