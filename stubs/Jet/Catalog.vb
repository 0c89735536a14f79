' Stand-in for ADOX.Catalog (Microsoft ADO Extensions), which Mono cannot create through COM.
' CreateObject("ADOX.Catalog") finds this class by its ProgId; Create makes the empty database
' file as an SQLite database, see OleDb.vb.
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace ADOX
    <ProgId("ADOX.Catalog")>
    Public Class Catalog
        Public Sub Create(ByVal ConnectionString As String)
            SqliteConnection.CreateFile(System.Data.OleDb.OleDbConnection.Datenquelle(ConnectionString))
        End Sub
    End Class
End Namespace
