' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which exists on Windows only and which
' Mono's System.Data.OleDb does not implement. The file that the connection string names as Data Source
' holds SQL text: it is run into an in-memory SQLite database, and the given SELECT runs there.
Public Class OleDbDataAdapter
    Inherits System.Data.Common.DbDataAdapter

    Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
        Dim builder As New System.Data.Common.DbConnectionStringBuilder
        builder.ConnectionString = selectConnectionString
        Dim connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=:memory:")
        connection.Open()
        Dim load As New Mono.Data.Sqlite.SqliteCommand(System.IO.File.ReadAllText(CStr(builder("Data Source"))), connection)
        load.ExecuteNonQuery()
        SelectCommand = New Mono.Data.Sqlite.SqliteCommand(selectCommandText, connection)
    End Sub
End Class
