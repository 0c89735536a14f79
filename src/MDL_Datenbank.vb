' Keeps the appointment table of a password-protected Jet database file (TerminDatenbankDatei) in
' step with the shared Termine array. The loaders reset Termine, fill it from the table and leave
' the row count in MaxTermineLoaded. The writers take an index into that array or an ID, run one
' parameterized statement or a delete-then-insert pair, and set istGeradeBeimSpeichern to True for
' as long as they work. LadeTermine builds the file through ErstelleDatenbank when it does not
' exist yet; that method derives the table's columns from the fields of a structure.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
''' <summary>
''' Each method builds its own connection string from TerminDatenbankDatei, opens the connection and
''' closes it before returning on the normal path, so no connection is held between calls.
''' </summary>
Module MDL_Datenbank
    ''' <summary>
    ''' Sets the erledigt flag on every row whose VerknuepfteID equals TerminID, so all rows linked
    ''' to that ID change together; the Termine array itself is not touched.
    ''' </summary>
    Sub TermineAlsErledigtMarkieren(ByVal TerminID As String, ByVal Erledigt As Boolean)

        ' The flag stays True until one of the exits below clears it, both on the open-failure
        ' path and in the Finally of the update.
        istGeradeBeimSpeichern = True

        Dim MyConnection As OleDbConnection
        MyConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & TerminDatenbankDatei & " ; Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        Dim MyCommand As New OleDbCommand
        MyCommand.Connection = MyConnection
        ' A failed open only shows a message box and returns; the caller gets no exception and
        ' cannot tell that nothing was saved.
        Try
            MyConnection.Open()
        Catch
            MyConnection.Close()
            MyCommand.Dispose()
            MsgBox("Speicherfehler - bitte nochmals versuchen! Wenn dieser Fehler erscheint, bitte kurz beim Support nachfragen.")
            istGeradeBeimSpeichern = False
            Exit Sub
        End Try
        Dim AktuelleSQL_Anweisung As String
        ' Erledigt.ToString yields the literal True or False, which Jet SQL reads as a Boolean, so
        ' only the ID needs a parameter.
        AktuelleSQL_Anweisung = "UPDATE Termine SET erledigt = " & Erledigt.ToString & " WHERE VerknuepfteID=?"

        MyCommand = New OleDbCommand(AktuelleSQL_Anweisung, MyConnection)
        ' OleDb binds ? placeholders by position, not by the name given here; a Nothing ID is
        ' bound as an empty string, which matches only rows with an empty VerknuepfteID.
        MyCommand.Parameters.AddWithValue("@VerknuepfteID", If(TerminID, ""))
        ' An exception from the update still passes through Finally, so the connection is closed
        ' and the flag cleared before it reaches the caller.
        Try
            MyCommand.ExecuteNonQuery()
        Finally
            MyCommand.Dispose()
            MyConnection.Close()
            istGeradeBeimSpeichern = False
        End Try
    End Sub
    ''' <summary>
    ''' Terminindex must lie within the bounds of Termine, normally below MaxTermineLoaded; the ID
    ''' is read from the array, not reloaded from the database.
    ''' </summary>
    Sub LoescheTermin(ByVal Terminindex As Integer, Optional LoescheSubTermine As Boolean = False)
        istGeradeBeimSpeichern = True

        Dim MyConnection As OleDbConnection
        MyConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & TerminDatenbankDatei & " ; Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        Dim MyCommand As New OleDbCommand
        MyCommand.Connection = MyConnection
        Try
            MyConnection.Open()
        Catch
            MyConnection.Close()
            MyCommand.Dispose()
            MsgBox("Speicherfehler - bitte nochmals versuchen! Wenn dieser Fehler erscheint, bitte kurz beim Support nachfragen.")
            istGeradeBeimSpeichern = False
            Exit Sub
        End Try
        Dim AktuelleSQL_Anweisung As String
        ' With LoescheSubTermine the entry's InterneID is matched against the VerknuepfteID
        ' column, which deletes the rows linked to it. The entry's own row goes only if its
        ' VerknuepfteID holds that same value.
        If LoescheSubTermine = True Then
            AktuelleSQL_Anweisung = "DELETE FROM Termine WHERE VerknuepfteID=?"
        Else
            AktuelleSQL_Anweisung = "DELETE FROM Termine WHERE InterneID=?"
        End If
        MyCommand = New OleDbCommand(AktuelleSQL_Anweisung, MyConnection)
        MyCommand.Parameters.AddWithValue("@ID", If(Termine(Terminindex).InterneID, ""))
        Try
            MyCommand.ExecuteNonQuery()
        Finally
            MyCommand.Dispose()
            MyConnection.Close()
            istGeradeBeimSpeichern = False
        End Try
    End Sub
    ''' <summary>
    ''' Saves Termine(Terminindex) by deleting any row with its InterneID and inserting the current
    ''' values. An existing appointment is therefore replaced and a new one created, and no
    ''' InterneID ends up with two rows.
    ''' </summary>
    Sub SchreibeTermin(ByVal Terminindex As Integer)
        istGeradeBeimSpeichern = True

        Dim MyConnection As OleDbConnection
        MyConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & TerminDatenbankDatei & " ; Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        Dim MyCommand As New OleDbCommand
        MyCommand.Connection = MyConnection
        Try
            MyConnection.Open()
        Catch
            MyConnection.Close()
            MyCommand.Dispose()
            MsgBox("Speicherfehler - bitte nochmals versuchen! Wenn dieser Fehler erscheint, bitte kurz beim Support nachfragen.")
            istGeradeBeimSpeichern = False
            Exit Sub
        End Try


        ' Delete and insert are one transaction: when the insert fails, the delete is undone and the
        ' stored appointment stays.
        Dim Transaktion As OleDbTransaction = MyConnection.BeginTransaction()
        Try
            Dim AktuelleSQL_Anweisung As String
            ' The delete also covers a first save: when no row matches, it affects nothing and the
            ' insert follows.
            AktuelleSQL_Anweisung = "DELETE FROM Termine WHERE InterneID=?"

            MyCommand = New OleDbCommand(AktuelleSQL_Anweisung, MyConnection, Transaktion)
            MyCommand.Parameters.AddWithValue("@InterneID", If(Termine(Terminindex).InterneID, ""))
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()

            ' The ID counter column is left out, so Jet gives every saved appointment a new ID
            ' value on each save. The parameters below must be added in exactly this column order,
            ' because OleDb binds them by position.
            AktuelleSQL_Anweisung = "INSERT INTO Termine (InterneID, Tag, Monat, Jahr, TerminDatum, KurzText, LangText_memo, StartTagUndZeit, Bearbeiter, Email, Telefon, Verweis, EndTag, Endzeit, erledigt, Erstelltam, Geaendertam, Kategorie, FarbeINTEGER, Wiederholen, WiederholenBis, VerknuepfteID) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?);"
            MyCommand = New OleDbCommand(AktuelleSQL_Anweisung, MyConnection, Transaktion)
            ' Most values are sent as strings and Jet converts them to the column types. For
            ' example, dates go through ToString in the current culture, so the database has to
            ' parse that same format.
            MyCommand.Parameters.AddWithValue("@InterneID", Termine(Terminindex).InterneID.ToString)
            MyCommand.Parameters.AddWithValue("@Tag", Termine(Terminindex).Tag.ToString)
            MyCommand.Parameters.AddWithValue("@Monat", Termine(Terminindex).Monat.ToString)
            MyCommand.Parameters.AddWithValue("@Jahr", Termine(Terminindex).Jahr.ToString)
            MyCommand.Parameters.AddWithValue("@TerminDatum", Termine(Terminindex).TerminDatum.ToString)
            MyCommand.Parameters.AddWithValue("@KurzText", If(Termine(Terminindex).KurzText, ""))
            MyCommand.Parameters.AddWithValue("@LangText_memo", If(Termine(Terminindex).LangText_memo, ""))
            MyCommand.Parameters.AddWithValue("@StartTagUndZeit", Termine(Terminindex).StartTagUndZeit.ToString)
            MyCommand.Parameters.AddWithValue("@Bearbeiter", If(Termine(Terminindex).Bearbeiter, ""))
            MyCommand.Parameters.AddWithValue("@Email", If(Termine(Terminindex).Email, ""))
            MyCommand.Parameters.AddWithValue("@Telefon", If(Termine(Terminindex).Telefon, ""))
            MyCommand.Parameters.AddWithValue("@Verweis", If(Termine(Terminindex).Verweis, ""))
            MyCommand.Parameters.AddWithValue("@EndTag", Termine(Terminindex).EndTag.ToString)
            MyCommand.Parameters.AddWithValue("@Endzeit", Termine(Terminindex).Endzeit.ToString)
            ' erledigt is the only field passed in its own type, a Boolean, which fits the YesNo
            ' column directly.
            MyCommand.Parameters.AddWithValue("@erledigt", Termine(Terminindex).erledigt)
            MyCommand.Parameters.AddWithValue("@Erstelltam", Termine(Terminindex).Erstelltam.ToString)
            MyCommand.Parameters.AddWithValue("@Geaendertam", Termine(Terminindex).Geaendertam.ToString)
            MyCommand.Parameters.AddWithValue("@Kategorie", Termine(Terminindex).Kategorie.ToString)
            MyCommand.Parameters.AddWithValue("@FarbeINTEGER", Termine(Terminindex).FarbeINTEGER.ToString)
            MyCommand.Parameters.AddWithValue("@Wiederholen", If(Termine(Terminindex).Wiederholen, ""))
            MyCommand.Parameters.AddWithValue("@WiederholenBis", Termine(Terminindex).WiederholenBis.ToString)
            MyCommand.Parameters.AddWithValue("@VerknuepfteID", Termine(Terminindex).VerknuepfteID.ToString)
            MyCommand.ExecuteNonQuery()
            Transaktion.Commit()
        Catch
            Transaktion.Rollback()
            Throw
        Finally
            MyConnection.Close()
            MyCommand.Dispose()
            istGeradeBeimSpeichern = False
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the whole Termine array with the appointments stored for one month and year, sorted
    ''' by day and then by appointment date.
    ''' </summary>
    Sub LadeTermine(ByVal Monat As Integer, ByVal Jahr As Integer)
        Dim FilInfo As New FileInfo(TerminDatenbankDatei)
        ' ReDim without Preserve empties the array before anything is read, so even when the open
        ' fails the previous contents are gone and MaxTermineLoaded is set to 0.
        ReDim Termine(MaxTermineEver)

        ' When the file is missing, it is created with an empty table shaped after
        ' TermineStructFuerDatenBankErstellen, and the query below then returns no rows.
        If FilInfo.Exists = False Then
            ErstelleDatenbank(TerminDatenbankDatei, "YOUR_DB_PASSWORD", TermineStructFuerDatenBankErstellen, "termine")
        End If

        Dim Myconnection As OleDb.OleDbConnection
        Myconnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & TerminDatenbankDatei & "; Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        Dim MyCommand As New OleDb.OleDbCommand
        MyCommand.Connection = Myconnection
        Try
            Myconnection.Open()
        Catch
            MsgBox("Zugriffsfehler - bitte nochmals versuchen! Wenn dieser Fehler erscheint, bitte kurz beim Support nachfragen.")
            Myconnection.Close()
            MyCommand.Dispose()
            MaxTermineLoaded = 0
            Exit Sub
        End Try

        ' Monat and Jahr are integers, so only digits are put into the SQL text; they are compared
        ' with the Monat and Jahr columns that SchreibeTermin stores.
        MyCommand.CommandText = "SELECT * From Termine WHERE Monat=" & Monat.ToString & " and Jahr=" & Jahr.ToString & " order by tag, TerminDatum"
        Dim MyDataReader As OleDbDataReader = MyCommand.ExecuteReader()
        MaxTermineLoaded = 0
        ' Rows go into slots 0, 1, 2 and so on. The array has MaxTermineEver + 1 slots, which is
        ' the most rows one month can fill.
        While MyDataReader.Read()
            ' Values assigned without ToString are converted from Object to the field type, and a
            ' NULL in such a column throws. The text columns use ToString, so a NULL there becomes
            ' an empty string.
            Termine(MaxTermineLoaded).TerminDatum = MyDataReader.Item("TerminDatum")
            Termine(MaxTermineLoaded).InterneID = MyDataReader.Item("InterneID").ToString
            Termine(MaxTermineLoaded).VerknuepfteID = MyDataReader.Item("VerknuepfteID").ToString

            Termine(MaxTermineLoaded).KurzText = MyDataReader.Item("KurzText").ToString
            Termine(MaxTermineLoaded).LangText_memo = MyDataReader.Item("LangText_memo").ToString
            Termine(MaxTermineLoaded).Tag = MyDataReader.Item("tag")
            Termine(MaxTermineLoaded).Monat = MyDataReader.Item("monat")
            Termine(MaxTermineLoaded).Jahr = MyDataReader.Item("jahr")

            Termine(MaxTermineLoaded).StartTagUndZeit = MyDataReader.Item("StartTagUndZeit")
            Termine(MaxTermineLoaded).Bearbeiter = MyDataReader.Item("Bearbeiter").ToString
            Termine(MaxTermineLoaded).Email = MyDataReader.Item("Email").ToString
            Termine(MaxTermineLoaded).Telefon = MyDataReader.Item("Telefon").ToString
            Termine(MaxTermineLoaded).Verweis = MyDataReader.Item("Verweis").ToString

            Termine(MaxTermineLoaded).EndTag = MyDataReader.Item("EndTag")
            Termine(MaxTermineLoaded).Endzeit = MyDataReader.Item("Endzeit")
            Termine(MaxTermineLoaded).erledigt = MyDataReader.Item("erledigt")

            Termine(MaxTermineLoaded).Erstelltam = MyDataReader.Item("Erstelltam")
            Termine(MaxTermineLoaded).Geaendertam = MyDataReader.Item("Geaendertam")
            Termine(MaxTermineLoaded).Kategorie = MyDataReader.Item("Kategorie")

            Termine(MaxTermineLoaded).FarbeINTEGER = MyDataReader.Item("FarbeINTEGER")
            Termine(MaxTermineLoaded).Wiederholen = MyDataReader.Item("Wiederholen").ToString
            Termine(MaxTermineLoaded).WiederholenBis = MyDataReader.Item("WiederholenBis")

            MaxTermineLoaded += 1

        End While
        MyDataReader.Close()
        Myconnection.Close()
        MyCommand.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the row or rows with one InterneID into Termine from slot 0. Because SchreibeTermin
    ''' deletes before it inserts, MaxTermineLoaded is normally 0 or 1 afterwards.
    ''' </summary>
    Sub LadeEinzelTermin(TerminID As String)
        ReDim Termine(MaxTermineEver)

        Dim Myconnection As OleDb.OleDbConnection
        Myconnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & TerminDatenbankDatei & "; Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        Dim MyCommand As New OleDb.OleDbCommand
        MyCommand.Connection = Myconnection
        ' This method does not create a missing database file, so in that case the open fails and
        ' this Catch runs.
        Try
            Myconnection.Open()
        Catch
            MsgBox("Zugriffsfehler - bitte nochmals versuchen! Wenn dieser Fehler erscheint, bitte kurz beim Support nachfragen.")
            Myconnection.Close()
            MyCommand.Dispose()
            MaxTermineLoaded = 0
            Exit Sub
        End Try

        MyCommand.CommandText = "SELECT * From Termine WHERE InterneID=?"
        ' A Nothing ID is bound as an empty string, which matches only rows whose InterneID is
        ' empty.
        MyCommand.Parameters.AddWithValue("@InterneID", If(TerminID, ""))
        Dim MyDataReader As OleDbDataReader = MyCommand.ExecuteReader()
        MaxTermineLoaded = 0
        While MyDataReader.Read()
            Termine(MaxTermineLoaded).TerminDatum = MyDataReader.Item("TerminDatum")
            Termine(MaxTermineLoaded).InterneID = MyDataReader.Item("InterneID").ToString
            Termine(MaxTermineLoaded).VerknuepfteID = MyDataReader.Item("VerknuepfteID").ToString

            Termine(MaxTermineLoaded).KurzText = MyDataReader.Item("KurzText").ToString
            Termine(MaxTermineLoaded).LangText_memo = MyDataReader.Item("LangText_memo").ToString
            Termine(MaxTermineLoaded).Tag = MyDataReader.Item("tag")
            Termine(MaxTermineLoaded).Monat = MyDataReader.Item("monat")
            Termine(MaxTermineLoaded).Jahr = MyDataReader.Item("jahr")

            Termine(MaxTermineLoaded).StartTagUndZeit = MyDataReader.Item("StartTagUndZeit")
            Termine(MaxTermineLoaded).Bearbeiter = MyDataReader.Item("Bearbeiter").ToString
            Termine(MaxTermineLoaded).Email = MyDataReader.Item("Email").ToString
            Termine(MaxTermineLoaded).Telefon = MyDataReader.Item("Telefon").ToString
            Termine(MaxTermineLoaded).Verweis = MyDataReader.Item("Verweis").ToString

            Termine(MaxTermineLoaded).EndTag = MyDataReader.Item("EndTag")
            Termine(MaxTermineLoaded).Endzeit = MyDataReader.Item("Endzeit")
            Termine(MaxTermineLoaded).erledigt = MyDataReader.Item("erledigt")

            Termine(MaxTermineLoaded).Erstelltam = MyDataReader.Item("Erstelltam")
            Termine(MaxTermineLoaded).Geaendertam = MyDataReader.Item("Geaendertam")
            Termine(MaxTermineLoaded).Kategorie = MyDataReader.Item("Kategorie")

            Termine(MaxTermineLoaded).FarbeINTEGER = MyDataReader.Item("FarbeINTEGER")
            Termine(MaxTermineLoaded).Wiederholen = MyDataReader.Item("Wiederholen").ToString
            Termine(MaxTermineLoaded).WiederholenBis = MyDataReader.Item("WiederholenBis")

            MaxTermineLoaded += 1

        End While
        MyDataReader.Close()
        Myconnection.Close()
        MyCommand.Dispose()
    End Sub
    ''' <summary>
    ''' Creates a new database file at sDatabasePath, protected by DatenBankPasswort, with one table
    ''' whose columns mirror the public fields of DatenStruktur's type. Calling it for a file that
    ''' already exists is not guarded here.
    ''' </summary>
    Sub ErstelleDatenbank(ByVal sDatabasePath As String, ByVal DatenBankPasswort As String, ByVal DatenStruktur As Object, ByVal Tabelle As String)
        Dim AktuelleSQL_Anweisung, Datentyp, Feldbezeichnung As String
        Dim catalog As Object
        ' The ADOX catalog is late-bound through COM and only creates the empty file; its
        ' connection is closed before OleDb reopens the file with the same password.
        catalog = CreateObject("ADOX.Catalog")
        catalog.create("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & sDatabasePath & "; Jet OLEDB:Database Password=" & DatenBankPasswort & ";")
        catalog.ActiveConnection.Close()
        Dim cnT As OleDbConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & sDatabasePath & "; Jet OLEDB:Database Password=" & DatenBankPasswort & ";")
        cnT.Open()

        ' Every table starts with an auto-numbered primary key column named ID, and the field
        ' columns are then appended after it, each preceded by a comma.
        AktuelleSQL_Anweisung = "CREATE TABLE " & Tabelle & "(ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY "

        ' Reflection runs over the fields of the runtime type of the object that is passed in. For
        ' example, a String field named LangText_memo adds ", LangText_memo Memo WITH
        ' COMPRESSION".
        For Each Info As FieldInfo In DatenStruktur.GetType().GetFields()
            Datentyp = Info.FieldType.ToString()
            Feldbezeichnung = Info.Name

            ' Fields of any type not listed below get no column, and Int64 is stored in the same
            ' Integer column as Int32.
            Select Case Datentyp
                Case "System.String"
                    ' Only a name ending in memo selects a Memo column; every other string is
                    ' limited to 255 characters.
                    If Right(Feldbezeichnung, 4) = "memo" Then
                        AktuelleSQL_Anweisung = AktuelleSQL_Anweisung + ", " & Feldbezeichnung & " Memo WITH COMPRESSION"
                    Else
                        AktuelleSQL_Anweisung = AktuelleSQL_Anweisung + ", " & Feldbezeichnung & " Text(255) WITH COMPRESSION"
                    End If
                Case "System.Boolean"
                    AktuelleSQL_Anweisung = AktuelleSQL_Anweisung + ", " & Feldbezeichnung & " YesNo"
                Case "System.Int32", "System.Int64"
                    AktuelleSQL_Anweisung = AktuelleSQL_Anweisung + ", " & Feldbezeichnung & " Integer default 0"
                Case "System.Double"
                    AktuelleSQL_Anweisung = AktuelleSQL_Anweisung + ", " & Feldbezeichnung & " Double default 0"
                Case "System.DateTime"
                    AktuelleSQL_Anweisung = AktuelleSQL_Anweisung + ", " & Feldbezeichnung & " DATETIME"

            End Select

        Next
        AktuelleSQL_Anweisung = AktuelleSQL_Anweisung + ")"

        Dim cmdT As OleDbCommand = New OleDbCommand(AktuelleSQL_Anweisung, cnT)
        cmdT.ExecuteNonQuery()
        cmdT.Dispose()
        cnT.Close()
        cnT.Dispose()
    End Sub

End Module
