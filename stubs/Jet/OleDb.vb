' Stand-in for System.Data.OleDb with the Jet 4.0 provider, which Mono does not have. Only the
' members that MDL_Datenbank calls are here; the work is handed to SQLite (Mono.Data.Sqlite).
' The Jet column types of CREATE TABLE become SQLite types that Mono.Data.Sqlite reads back as
' Integer, Boolean, Date and String, and text bound to a DATETIME column is read as a date in the
' current culture, as Jet converts it. The database password is not applied.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbConnection
        Private ReadOnly Pfad As String
        Friend Verbindung As SqliteConnection

        Public Sub New(ByVal ConnectionString As String)
            Pfad = Datenquelle(ConnectionString)
        End Sub

        Friend Shared Function Datenquelle(ByVal ConnectionString As String) As String
            Return Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
        End Function

        ''' <summary>Like Jet, opening a file that does not exist fails.</summary>
        Public Sub Open()
            ' Jet reports a missing file with an OleDbException, but this stub throws
            ' IO.FileNotFoundException instead, so code that catches OleDbException will not catch
            ' this failure.
            If Not IO.File.Exists(Pfad) Then Throw New IO.FileNotFoundException("Datenbankdatei nicht gefunden", Pfad)
            Verbindung = New SqliteConnection("Data Source=" & Pfad)
            Verbindung.Open()
        End Sub

        Public Sub Close()
            If Verbindung IsNot Nothing Then Verbindung.Close()
        End Sub

        Public Sub Dispose()
            Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            ' Before Open, Verbindung is still Nothing, so this stub fails with a
            ' NullReferenceException, whereas OleDbConnection.BeginTransaction on a closed
            ' connection throws InvalidOperationException.
            Return New OleDbTransaction With {.Transaktion = Verbindung.BeginTransaction()}
        End Function
    End Class

    Public Class OleDbTransaction
        Friend Transaktion As SqliteTransaction

        Public Sub Commit()
            Transaktion.Commit()
        End Sub

        Public Sub Rollback()
            Transaktion.Rollback()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Werte As New List(Of Object)

        Public Sub AddWithValue(ByVal Name As String, ByVal Wert As Object)
            Werte.Add(Wert)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Private ReadOnly Transaktion As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal Sql As String, ByVal Verbindung As OleDbConnection)
            CommandText = Sql
            Connection = Verbindung
        End Sub

        Public Sub New(ByVal Sql As String, ByVal Verbindung As OleDbConnection, ByVal Transaktion As OleDbTransaction)
            Me.New(Sql, Verbindung)
            Me.Transaktion = Transaktion
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using Befehl = Vorbereiten()
                Return Befehl.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim Befehl As SqliteCommand = Vorbereiten()
            Return New OleDbDataReader(Befehl, Befehl.ExecuteReader())
        End Function

        ''' <summary>
        ''' The body is empty in this stub, unlike OleDbCommand.Dispose, which releases the command.
        ''' </summary>
        Public Sub Dispose()
        End Sub

        ''' <summary>
        ''' Translates the Jet column types of CREATE TABLE and binds the positional parameters,
        ''' each converted to the type of the column it stands for.
        ''' </summary>
        Private Function Vorbereiten() As SqliteCommand
            Dim Sql As String = CommandText
            If Regex.IsMatch(Sql, "^\s*CREATE\s+TABLE", RegexOptions.IgnoreCase) Then
                Sql = Regex.Replace(Sql, "\s+WITH\s+COMPRESSION", "", RegexOptions.IgnoreCase)
                Sql = Regex.Replace(Sql, "\bInteger\b", "INT", RegexOptions.IgnoreCase)
                Sql = Regex.Replace(Sql, "\bCOUNTER\b", "INTEGER", RegexOptions.IgnoreCase)
                Sql = Regex.Replace(Sql, "\bMemo\b", "Text", RegexOptions.IgnoreCase)
            End If
            Dim Befehl As New SqliteCommand(Sql, Connection.Verbindung, Transaktion?.Transaktion)
            Dim Spalten As List(Of String) = SpaltenDerParameter(Sql)
            Dim Typen As Dictionary(Of String, String) = SpaltenTypen(Sql)
            For i As Integer = 0 To Parameters.Werte.Count - 1
                Dim Wert As Object = Parameters.Werte(i)
                Dim Typ As String = ""
                If i < Spalten.Count Then Typen.TryGetValue(Spalten(i), Typ)
                If TypeOf Wert Is String AndAlso String.Equals(Typ, "DATETIME", StringComparison.OrdinalIgnoreCase) Then
                    Wert = DateTime.Parse(CStr(Wert), CultureInfo.CurrentCulture)
                End If
                Befehl.Parameters.Add(New SqliteParameter With {.Value = Wert})
            Next
            Return Befehl
        End Function

        ''' <summary>The column that each "?" stands for: the INSERT column list, else "Spalte=?".</summary>
        Private Shared Function SpaltenDerParameter(ByVal Sql As String) As List(Of String)
            Dim Einfuegen As Match = Regex.Match(Sql, "INSERT\s+INTO\s+\w+\s*\(([^)]*)\)", RegexOptions.IgnoreCase)
            If Einfuegen.Success Then
                Return Einfuegen.Groups(1).Value.Split(","c).Select(Function(s) s.Trim()).ToList()
            End If
            Return Regex.Matches(Sql, "(\w+)\s*=\s*\?").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
        End Function

        Private Function SpaltenTypen(ByVal Sql As String) As Dictionary(Of String, String)
            Dim Typen As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim Tabelle As Match = Regex.Match(Sql, "\b(?:INTO|UPDATE|FROM)\s+(\w+)", RegexOptions.IgnoreCase)
            If Not Tabelle.Success Then Return Typen
            Using Abfrage As New SqliteCommand("SELECT name, type FROM pragma_table_info(?)", Connection.Verbindung)
                Abfrage.Parameters.Add(New SqliteParameter With {.Value = Tabelle.Groups(1).Value})
                Using Leser = Abfrage.ExecuteReader()
                    While Leser.Read()
                        Typen(Leser.GetString(0)) = Leser.GetString(1)
                    End While
                End Using
            End Using
            Return Typen
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Befehl As SqliteCommand
        Private ReadOnly Leser As SqliteDataReader

        Friend Sub New(ByVal SqliteBefehl As SqliteCommand, ByVal SqliteLeser As SqliteDataReader)
            Befehl = SqliteBefehl
            Leser = SqliteLeser
        End Sub

        Public Function Read() As Boolean
            Return Leser.Read()
        End Function

        ''' <summary>Like OleDb, a name is found regardless of case.</summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Leser(Name)
            End Get
        End Property

        Public Sub Close()
            ' This stub also disposes the SqliteCommand that produced the reader;
            ' OleDbDataReader.Close leaves its command alone.
            Leser.Close()
            Befehl.Dispose()
        End Sub
    End Class
End Namespace
