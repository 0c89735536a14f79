''' <summary>Job 15, storage: MDL_Datenbank as the forms use it, on the Jet stand-in.</summary>
Public Class DatenbankTests

    ''' <summary>Writes an appointment into slot Index as the edit form fills it.</summary>
    Private Shared Sub Schreibe(Index As Integer, Id As String, Start As Date, Optional Verknuepft As String = "", Optional Text As String = "Termin")
        ' Every field is set, including seconds, a two-line memo and Date.Parse values read in the
        ' de-DE culture that NeuerDatenordner sets, so a struct comparison after reloading shows
        ' that each field survives storage.
        Termine(Index) = New MDL_Hauptmodul.TermineStruct With {
            .InterneID = Id, .VerknuepfteID = Verknuepft, .TerminDatum = Start, .StartTagUndZeit = Start,
            .Tag = Start.Day, .Monat = Start.Month, .Jahr = Start.Year, .KurzText = Text, .LangText_memo = "Zeile 1" & vbCrLf & "Zeile 2",
            .EndTag = Date.Parse("01.01.2001"), .Endzeit = Start.AddMinutes(45), .erledigt = True,
            .FarbeINTEGER = Color.OrangeRed.ToArgb, .Kategorie = 4, .Erstelltam = #12/1/2026 8:15:30 AM#,
            .Geaendertam = #12/2/2026 9:16:31 AM#, .Telefon = "0123 4567", .Email = "max@musterfirma.example",
            .Bearbeiter = "Max", .Verweis = "AB20210912", .Wiederholen = "keine", .WiederholenBis = Date.Parse("01.01.2001")}
        ' SchreibeTermin stores the slot that was just filled in Termine.
        SchreibeTermin(Index)
    End Sub

    <Fact>
    Sub ErsterZugriff_LegtDatenbankAn_UndTerminKommtMitAllenFeldernZurueck()
        NeuerDatenordner()
        ' On a fresh folder the first load finds no appointments, and the next line shows that it
        ' has created the database file.
        Assert.Empty(TermineIm(12, 2026))
        Assert.True(File.Exists(TerminDatenbankDatei))

        Schreibe(1, "a", #12/15/2026 10:30:15 AM#)
        Dim Geschrieben As MDL_Hauptmodul.TermineStruct = Termine(1)

        Dim Geladen As MDL_Hauptmodul.TermineStruct = Assert.Single(TermineIm(12, 2026))
        ' Structure equality compares every field, so one lost or changed value fails here.
        Assert.Equal(Geschrieben, Geladen)
        ' ToArgb of an opaque colour has alpha 255 in its top byte, which makes the Int32
        ' negative; this checks that the sign is kept.
        Assert.True(Geladen.FarbeINTEGER < 0)
        ' The load must filter on month and year together: neither November 2026 nor December 2025
        ' holds the row.
        Assert.Empty(TermineIm(11, 2026))
        Assert.Empty(TermineIm(12, 2025))
    End Sub

    <Fact>
    Sub TermineEinesTages_KommenNachUhrzeit()
        NeuerDatenordner()
        ' Loading once creates the database file, as the first test shows, before the writes
        ' below.
        TermineIm(12, 2026)
        Schreibe(1, "spaet", #12/15/2026 2:00:00 PM#)
        Schreibe(2, "frueh", #12/15/2026 9:00:00 AM#)
        Schreibe(3, "vortag", #12/9/2026 11:00:00 PM#)

        ' The result comes back in date and time order, not in the order written: the 9th at
        ' 23:00, then the 15th at 9:00 and 14:00.
        Assert.Equal({"vortag", "frueh", "spaet"}, TermineIm(12, 2026).Select(Function(T) T.InterneID))
    End Sub

    <Fact>
    Sub SchreibeTermin_ErsetztDieZeileDerselbenId()
        NeuerDatenordner()
        TermineIm(12, 2026)
        Schreibe(1, "a", #12/15/2026 10:00:00 AM#, Text:="alt")
        Schreibe(1, "a", #12/15/2026 10:00:00 AM#, Text:="neu")

        Assert.Equal("neu", Assert.Single(TermineIm(12, 2026)).KurzText)
        ' When the insert fails, the delete before it is undone.
        Termine(0).VerknuepfteID = Nothing
        ' Slot 0 is the reloaded "neu" row, so the only change is the Nothing in VerknuepfteID.
        Assert.Throws(Of NullReferenceException)(Sub() SchreibeTermin(0))
        Assert.Equal("neu", Assert.Single(TermineIm(12, 2026)).KurzText)
    End Sub

    <Fact>
    Sub ErledigtUndLoeschen_TreffenNurDieGenanntenZeilen()
        NeuerDatenordner()
        TermineIm(12, 2026)
        Schreibe(1, "kopf", #12/1/2026 10:00:00 AM#, "m")
        Schreibe(2, "folge", #12/2/2026 10:00:00 AM#, "kopf")
        Schreibe(3, "fremd", #12/3/2026 10:00:00 AM#, "anderer")

        ' All three rows were written with erledigt True; the result True, False, True shows that
        ' only the row linked to "kopf" changes, and "kopf" itself does not.
        TermineAlsErledigtMarkieren("kopf", False)
        Assert.Equal({True, False, True}, TermineIm(12, 2026).Select(Function(T) T.erledigt))

        ' Slot 0 holds "kopf" after loading: without LoescheSubTermine only its own row goes.
        LoescheTermin(0)
        Assert.Equal({"folge", "fremd"}, TermineIm(12, 2026).Select(Function(T) T.InterneID))
        ' After the reload, slot 0 holds "folge", the earliest row left; giving it the id "kopf"
        ' makes the True argument delete every row whose VerknuepfteID is "kopf", which takes
        ' "folge".
        Termine(0).InterneID = "kopf"
        LoescheTermin(0, True)
        Assert.Equal({"fremd"}, TermineIm(12, 2026).Select(Function(T) T.InterneID))
    End Sub

    <Fact>
    Sub EinzelterminOhneDatenbank_MeldetZugriffsfehler()
        NeuerDatenordner()
        Using Antworten As New Dialoge()
            ' The message box comes from Dialoge; unlike LadeTermine, this load reports the
            ' missing file and does not create it.
            LadeEinzelTermin("a")
            Assert.StartsWith("Zugriffsfehler", Assert.Single(Antworten.Texte))
        End Using
        Assert.False(File.Exists(TerminDatenbankDatei))
    End Sub
End Class
