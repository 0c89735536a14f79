' Stand-in for ADOX.Catalog (Microsoft ADO Extensions), which Mono cannot create through COM.
' CreateObject("ADOX.Catalog") finds this class by its ProgId; Create makes the empty database
' file as an SQLite database, see OleDb.vb, and leaves ActiveConnection open on it, as ADOX does.
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace ADOX
    <ProgId("ADOX.Catalog")>
    Public Class Catalog
        Public Property ActiveConnection As System.Data.OleDb.OleDbConnection

        Public Sub Create(ByVal ConnectionString As String)
            SqliteConnection.CreateFile(System.Data.OleDb.OleDbConnection.Datenquelle(ConnectionString))
            ActiveConnection = New System.Data.OleDb.OleDbConnection(ConnectionString)
            ActiveConnection.Open()
        End Sub
    End Class
End Namespace
