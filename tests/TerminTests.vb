''' <summary>
''' Jobs 4 to 10: new, whole-day and repeating appointments, view, edit, done and delete, each
''' through the default form instances as the main window opens them on December 2026.
''' </summary>
Public Class TerminTests

    ''' <summary>
    ''' Projects each record to its day, in list order, so one assertion checks both which days hold
    ''' entries and their order, as in {2, 10, 11, 12, 13} below.
    ''' </summary>
    Private Shared Function Tage(Liste As List(Of MDL_Hauptmodul.TermineStruct)) As Integer()
        Return Liste.Select(Function(T) T.Tag).ToArray()
    End Function

    ''' <summary>A whole-day appointment from Tag to Ende (none: the same day), saved in the edit form.</summary>
    Private Shared Sub NeuerGanztaegigerTermin(Tag As Integer, Text As String, Optional Ende As String = Nothing)
        ' The whole-day click comes before Ende is typed because in that mode the shared box holds
        ' an end date, not a start time: "13.12.2026" there yields records through day 13.
        NeuerTermin(Tag, Sub(F)
                             F.TextBox_Kurztext.Text = Text
                             Ereignis(F.CheckBox_GanzerTag, "OnClick")
                             If Ende IsNot Nothing Then F.TextBox_StartUhrzeit_und_EndDatum.Text = Ende
                             F.Button_Schliessen.PerformClick()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Only a long text is typed, so the expected short text is its first 35 characters, "Zahnarzt
    ''' mit Kontrolle und Reinigun", plus " ...". A bare hour "9" becomes 09:00 and "1430" becomes
    ''' 14:30, each ending one hour later.
    ''' </summary>
    <Theory>
    <InlineData("9", "09:00", "10:00")>
    <InlineData("1430", "14:30", "15:30")>
    Sub NeuerTermin_KurztextAusLangtext_KurzeUhrzeitErgaenzt(Eingabe As String, Beginn As String, Ende As String)
        NeuerDatenordner()
        NeuerTermin(15, Sub(F)
                            F.TextBox_Langtext.Text = "Zahnarzt mit Kontrolle und Reinigung der Zähne"
                            F.TextBox_StartUhrzeit_und_EndDatum.Text = Eingabe
                            F.Button_Schliessen.PerformClick()
                        End Sub)

        ' Assert.Single fails on zero or several records, so it also proves that an entry without
        ' a repetition is stored exactly once.
        Dim Termin As MDL_Hauptmodul.TermineStruct = Assert.Single(TermineIm(12, 2026))
        Assert.Equal(15, Termin.Tag)
        Assert.Equal("Zahnarzt mit Kontrolle und Reinigun ...", Termin.KurzText)
        Assert.Equal(Date.Parse("15.12.2026 " & Beginn), Termin.StartTagUndZeit)
        Assert.Equal(Date.Parse("15.12.2026 " & Ende), Termin.Endzeit)
    End Sub

    <Fact>
    Sub NeuerTermin_OhneText_WirdAbgelehnt()
        NeuerDatenordner()
        Using Antworten As New Dialoge()
            ' Saving with neither short nor long text shows one message, which the Dialoge scope
            ' collects; the check after the scope confirms nothing was stored.
            NeuerTermin(15, Sub(F) F.Button_Schliessen.PerformClick())
            Assert.Equal({"Füllen Sie bitte mindestens Kurztext oder Inhalt aus!"}, Antworten.Texte)
        End Using
        Assert.Empty(TermineIm(12, 2026))
    End Sub

    <Fact>
    Sub NeuerTermin_UnlesbaresDatumUndUhrzeit_WerdenErsetzt()
        NeuerDatenordner()
        Using Antworten As New Dialoge()
            NeuerTermin(15, Sub(F)
                                F.TextBox_Kurztext.Text = "Termin"
                                F.TextBox_Startdatum.Text = "32.13.2026"
                                ' Leaving the date box with an impossible date swaps in today's
                                ' date in the dd.MM.yyyy layout. Leaving the time box with "neun"
                                ' swaps in "10:30". Each swap adds one message, in that order.
                                Ereignis(F.TextBox_Startdatum, "OnLostFocus")
                                Assert.Equal(Format(Now, "dd.MM.yyyy"), F.TextBox_Startdatum.Text)
                                F.TextBox_StartUhrzeit_und_EndDatum.Text = "neun"
                                Ereignis(F.TextBox_StartUhrzeit_und_EndDatum, "OnLostFocus")
                                Assert.Equal("10:30", F.TextBox_StartUhrzeit_und_EndDatum.Text)
                            End Sub)
            Assert.Equal({"Datum ungültig!", "Uhrzeit ungültig!"}, Antworten.Texte)
        End Using
        ' Saving with both boxes unreadable replaces both, in either mode.
        For Each GanzerTag As Boolean In {False, True}
            Using Antworten As New Dialoge()
                NeuerTermin(15, Sub(F)
                                    F.TextBox_Kurztext.Text = "Termin"
                                    If GanzerTag Then Ereignis(F.CheckBox_GanzerTag, "OnClick")
                                    F.TextBox_Startdatum.Text = "Montag"
                                    F.TextBox_StartUhrzeit_und_EndDatum.Text = "Dienstag"
                                    F.Button_Schliessen.PerformClick()
                                End Sub)
                ' In timed mode the second box is a time, so its message is "Uhrzeit ungültig!".
                ' In whole-day mode it holds an end date, so both messages read "Datum ungültig!".
                Assert.Equal({"Datum ungültig!", If(GanzerTag, "Datum ungültig!", "Uhrzeit ungültig!")}, Antworten.Texte)
            End Using
        Next
        ' Both saves replaced the unreadable start with today, so the two records fall in the
        ' current month on today's day rather than in December 2026. That is why this query uses
        ' Now.
        Assert.Equal({Now.Day, Now.Day}, Tage(TermineIm(Now.Month, Now.Year)))
    End Sub

    <Fact>
    Sub GanzerTag_EinTagUndSpanneMitFolgeeintraegen()
        NeuerDatenordner()
        NeuerGanztaegigerTermin(2, "Messe")
        NeuerGanztaegigerTermin(10, "Urlaub", "13.12.2026")

        Dim Liste As List(Of MDL_Hauptmodul.TermineStruct) = TermineIm(12, 2026)
        ' The one-day entry on the 2nd gives a single record. The span from the 10th to the 13th
        ' gives a head on the 10th plus follow records on the 11th, 12th and 13th.
        Assert.Equal({2, 10, 11, 12, 13}, Tage(Liste))
        Assert.Equal(#12/2/2026#, Liste(0).EndTag)
        ' A lone whole-day entry has an empty link. The span's head holds "3" instead, while each
        ' follow record points back to the head's InterneID.
        Assert.Equal("", Liste(0).VerknuepfteID)
        Assert.Equal("3", Liste(1).VerknuepfteID)
        Assert.All(Liste.Skip(2), Sub(T) Assert.Equal(Liste(1).InterneID, T.VerknuepfteID))
        ' All five records, heads and follows alike, share the fixed end time #1/1/2001# rather
        ' than a clock time on their own day.
        Assert.All(Liste, Sub(T) Assert.Equal(#1/1/2001#, T.Endzeit))
    End Sub

    <Fact>
    Sub GanzerTag_UeberEinunddreissigTage_WirdAbgelehnt()
        NeuerDatenordner()
        Using Antworten As New Dialoge()
            ' From 10.12.2026 to 20.01.2027 is 41 days, over the limit the message names. The
            ' refusal is therefore the only dialog, and December stays empty.
            NeuerGanztaegigerTermin(10, "Kur", "20.01.2027")
            Assert.Equal({"Termine können maximal 31 Tage lang sein!"}, Antworten.Texte)
        End Using
        Assert.Empty(TermineIm(12, 2026))
    End Sub

    ''' <summary>
    ''' Art is the repetition list index: 1 expects link "m" and one-month steps, 2 expects "j" and
    ''' twelve-month steps. Anzahl is the number of follow records. For example, (1, 12, 1, Nothing)
    ''' expects one record in each month from January to December 2027 and none in January 2028. (1,
    ''' 0, 1, "31.12.2026") expects January 2027 to be empty already. (2, 1, 12, "15.06.2028")
    ''' expects only December 2027.
    ''' </summary>
    <Theory>
    <InlineData(1, 12, 1, Nothing)>
    <InlineData(2, 10, 12, Nothing)>
    <InlineData(1, 0, 1, "31.12.2026")>
    <InlineData(2, 1, 12, "15.06.2028")>
    Sub Wiederholung_BisZumVorgegebenenEnde(Art As Integer, Anzahl As Integer, MonateJeSchritt As Integer, Bis As String)
        NeuerDatenordner()
        NeuerTermin(15, Sub(F)
                            F.TextBox_Kurztext.Text = "Serie"
                            F.ComboBox_Wiederholen.SelectedIndex = Art
                            If Bis IsNot Nothing Then F.TextBox_WiederholungBis.Text = Bis
                            F.Button_Schliessen.PerformClick()
                        End Sub)

        Dim Kopf As MDL_Hauptmodul.TermineStruct = Assert.Single(TermineIm(12, 2026))
        Assert.Equal(If(Art = 1, "m", "j"), Kopf.VerknuepfteID)
        ' The loop runs one step past Anzahl. Each step up to Anzahl must hold exactly one record
        ' linked to the head on the 15th at 10:00. The extra step must be empty, which proves the
        ' series stops.
        For I As Integer = 1 To Anzahl + 1
            Dim Datum As Date = #12/15/2026#.AddMonths(I * MonateJeSchritt)
            Dim ImMonat As List(Of MDL_Hauptmodul.TermineStruct) = TermineIm(Datum.Month, Datum.Year)
            If I > Anzahl Then
                Assert.Empty(ImMonat)
            Else
                Assert.Equal(Kopf.InterneID, Assert.Single(ImMonat).VerknuepfteID)
                Assert.Equal(Datum.Add(#10:00:00 AM#.TimeOfDay), ImMonat(0).StartTagUndZeit)
            End If
        Next
    End Sub

    <Fact>
    Sub Wiederholung_EndeVorDemBeginn_WirdAbgelehnt()
        NeuerDatenordner()
        Using Antworten As New Dialoge()
            NeuerTermin(15, Sub(F)
                                F.ComboBox_Wiederholen.SelectedIndex = 1
                                F.TextBox_WiederholungBis.Text = "01.12.2026"
                                Ereignis(F.TextBox_WiederholungBis, "OnLostFocus")
                                ' An end before the 15.12.2026 start is replaced, on leaving the
                                ' box, by the date twelve months from today, and exactly one
                                ' message is shown.
                                Assert.Equal(Format(Now.AddMonths(12), "dd.MM.yyyy"), F.TextBox_WiederholungBis.Text)
                            End Sub)
            Assert.Equal({"Wiederholungsenddatum muss in der Zukunft liegen!"}, Antworten.Texte)
        End Using
    End Sub
    ''' <summary>Shows Termine(Index) of December 2026 in FRM_Termin, as the main window does.</summary>
    Private Shared Sub ZeigeTermin(Index As Integer, Aktion As Action(Of FRM_Termin))
        ' The index points into the loaded December list, so loading comes first. The action then
        ' runs against the default FRM_Termin instance while it is shown modally.
        LadeTermine(12, 2026)
        GewaehlterEintragIndex = Index
        ZeigeModal(Formulare.FRM_Termin, Sub() Aktion(Formulare.FRM_Termin))
    End Sub

    <Fact>
    Sub Ansicht_ZeigtDatumZeitTexteKontaktWiederholungFarbeUndStatus()
        NeuerDatenordner()
        ' The 15th gets a monthly timed entry with only a long text, so "Kontrolle" is short
        ' enough to be copied whole. The whole-day entries make index 0 the 2nd, index 1 the 15th
        ' and index 2 the 20th.
        NeuerTermin(15, Sub(F)
                            F.TextBox_Langtext.Text = "Kontrolle"
                            F.TextBox_Telefon.Text = "0123 4567"
                            F.TextBox_Email.Text = "max@musterfirma.example"
                            F.ComboBox_Wiederholen.SelectedIndex = 1
                            Ereignis(F.Label_Farbe3, "OnClick")
                            F.Button_Schliessen.PerformClick()
                        End Sub)
        NeuerGanztaegigerTermin(2, "Messe")
        NeuerGanztaegigerTermin(20, "Urlaub", "22.12.2026")

        ' The weekday's name does not depend on the culture's first day of the week.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        ' Under en-US the heading uses English weekday and month names but keeps the same
        ' "weekday, day. month year" layout as under de-DE.
        ZeigeTermin(1, Sub(F) Assert.Equal("Tuesday, 15. December 2026", F.Label_Datum.Text))
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        ZeigeTermin(1, Sub(F)
                           Assert.Equal("Dienstag, 15. Dezember 2026", F.Label_Datum.Text)
                           Assert.Equal("10:00 Uhr - 10:30 Uhr", F.Label_Uhrzeit.Text)
                           Assert.Equal("Kontrolle", F.Label_Kurztext.Text)
                           Assert.Equal("Kontrolle", F.Label_TerminText.Text)
                           Assert.Equal("0123 4567", F.Label_Telefon.Text)
                           Assert.Equal("max@musterfirma.example", F.Label_Email.Text)
                           ' A monthly series with no typed end runs to one year after its start,
                           ' the same twelve steps the repetition test checks.
                           Assert.Equal("monatlich bis 15. Dezember 2027", F.Label_Wiederholung.Text)
                           ' The comparison is by ARGB because Color equality also compares
                           ' whether a color is a named color, not just its channels.
                           Assert.Equal(Color.DeepSkyBlue.ToArgb, F.Panel_Farbe.BackColor.ToArgb)
                           Assert.Equal("erledigt", F.Button_Erledigt.Text)
                       End Sub)
        ' A one-day whole-day entry shows its date in place of a time and "keine" with the
        ' repetition panel visible. The 20th-to-22nd span shows its from-to dates and hides that
        ' panel.
        ZeigeTermin(0, Sub(F)
                           Assert.Equal("02. Dezember 2026", F.Label_Uhrzeit.Text)
                           Assert.Equal("keine", F.Label_Wiederholung.Text)
                           Assert.True(F.Panel_Wiederholung.Visible)
                       End Sub)
        ZeigeTermin(2, Sub(F)
                           Assert.Equal("20. Dezember 2026 - 22. Dezember 2026", F.Label_Uhrzeit.Text)
                           Assert.False(F.Panel_Wiederholung.Visible)
                       End Sub)
    End Sub

    <Fact>
    Sub Bearbeiten_AusDerAnsicht_SchreibtSerieNeu()
        NeuerDatenordner()
        NeuerTermin(15, Sub(F)
                            F.TextBox_Kurztext.Text = "alt"
                            F.ComboBox_Wiederholen.SelectedIndex = 1
                            F.Button_Schliessen.PerformClick()
                        End Sub)

        ZeigeTermin(0, Sub(F)
                           ' The handler is set up before the click that opens the edit form, so
                           ' it can fill in the form and save while the view is still shown
                           ' modally.
                           BeimOeffnen(Formulare.FRM_TerminBearbeiten,
                                       Sub()
                                           Formulare.FRM_TerminBearbeiten.TextBox_Kurztext.Text = "neu"
                                           Formulare.FRM_TerminBearbeiten.Button_Schliessen.PerformClick()
                                       End Sub)
                           F.Button_bearbeiten.PerformClick()
                       End Sub)

        ' Changing the head's text rewrites the whole series: December 2026, June 2027 and
        ' December 2027 all carry "neu".
        Assert.Equal("neu", Assert.Single(TermineIm(12, 2026)).KurzText)
        Assert.Equal("neu", Assert.Single(TermineIm(6, 2027)).KurzText)
        Assert.Equal("neu", Assert.Single(TermineIm(12, 2027)).KurzText)

        ' A start picked from the calendar keeps the repetition of a timed entry.
        LadeTermine(12, 2026)
        GewaehlterEintragIndex = 0
        ' Both the calendar's date and its DateSelected event are supplied, so the form handles
        ' the pick as a user selection. The follow records then move with the start, to the 16th,
        ' as June 2027 shows.
        ZeigeModal(Formulare.FRM_TerminBearbeiten, Sub()
                                                       With Formulare.FRM_TerminBearbeiten
                                                           .MonthCalendar_start.SetDate(#12/16/2026#)
                                                           Ereignis(.MonthCalendar_start, "OnDateSelected", New DateRangeEventArgs(#12/16/2026#, #12/16/2026#))
                                                           .Button_Schliessen.PerformClick()
                                                       End With
                                                   End Sub)
        Assert.Equal(16, Assert.Single(TermineIm(6, 2027)).Tag)
        ' Typed text that names no repetition saves the entry alone.
        LadeTermine(12, 2026)
        ZeigeModal(Formulare.FRM_TerminBearbeiten, Sub()
                                                       Formulare.FRM_TerminBearbeiten.ComboBox_Wiederholen.Text = "wöchentlich"
                                                       Formulare.FRM_TerminBearbeiten.Button_Schliessen.PerformClick()
                                                   End Sub)
        ' An empty June 2027 shows that the old follow records were removed, not merely left
        ' behind while the head lost its repetition.
        Assert.Equal("keine", Assert.Single(TermineIm(12, 2026)).Wiederholen)
        Assert.Empty(TermineIm(6, 2027))
    End Sub

    <Fact>
    Sub Erledigt_AusAnsichtUndBearbeitung_MitFolgeeintraegen()
        NeuerDatenordner()
        NeuerGanztaegigerTermin(10, "Urlaub", "12.12.2026")

        ' Marking the head of the three-day span done from the view marks all three records.
        ' Reopening the view then offers "nicht erledigt".
        ZeigeTermin(0, Sub(F) F.Button_Erledigt.PerformClick())
        Assert.Equal({True, True, True}, TermineIm(12, 2026).Select(Function(T) T.erledigt))
        ZeigeTermin(0, Sub(F) Assert.Equal("nicht erledigt", F.Button_Erledigt.Text))

        ' This relies on the December list loaded by the preceding ZeigeTermin. The edit form's
        ' button then flips all three records back.
        GewaehlterEintragIndex = 0
        ZeigeModal(Formulare.FRM_TerminBearbeiten, Sub() Formulare.FRM_TerminBearbeiten.Button_Erledigt.PerformClick())
        Assert.Equal({False, False, False}, TermineIm(12, 2026).Select(Function(T) T.erledigt))
        ' The head keeps its link: saving it again writes its follow entries anew, not twice.
        ZeigeModal(Formulare.FRM_TerminBearbeiten, Sub() Formulare.FRM_TerminBearbeiten.Button_Schliessen.PerformClick())
        ' Exactly three days remain after saving again, so re-saving the head replaced its follow
        ' records instead of adding a second set.
        Assert.Equal({10, 11, 12}, Tage(TermineIm(12, 2026)))
    End Sub

    <Theory>
    <InlineData(DialogResult.No, 3)>
    <InlineData(DialogResult.Yes, 0)>
    Sub Loeschen_NachBestaetigung_MitAllenWiederholungen(Antwort As DialogResult, Bleiben As Integer)
        NeuerDatenordner()
        NeuerGanztaegigerTermin(10, "Urlaub", "12.12.2026")

        LadeTermine(12, 2026)
        GewaehlterEintragIndex = 0
        Using Antworten As New Dialoge(Antwort)
            ' The same single confirmation appears for either answer. No keeps all three records
            ' of the span, while Yes removes the head and both follow records.
            ZeigeModal(Formulare.FRM_TerminBearbeiten, Sub() Formulare.FRM_TerminBearbeiten.Button_TerminLoeschen.PerformClick())
            Assert.Equal({"Möchten Sie wirklich diesen Termin und alle Wiederholungen löschen?"}, Antworten.Texte)
        End Using
        Assert.Equal(Bleiben, TermineIm(12, 2026).Count)
    End Sub

    <Fact>
    Sub Farbe_KategorieUndIndividuelleFarbe()
        NeuerDatenordner()
        NeuerTermin(15, Sub(F)
                            F.TextBox_Kurztext.Text = "Kategorie"
                            ' A category label sets the colour panel at once. The entry is stored
                            ' with category 4 and that colour.
                            Ereignis(F.Label_Farbe4, "OnClick")
                            Assert.Equal(Color.OrangeRed, F.Panel_Farbe.BackColor)
                            F.Button_Schliessen.PerformClick()
                        End Sub)
        Using Antworten As New Dialoge(DialogResult.OK, Sub() Formulare.FRM_TerminBearbeiten.ColorDialog1.Color = Color.Teal)
            NeuerTermin(16, Sub(F)
                                F.TextBox_Kurztext.Text = "Individuell"
                                Ereignis(F.Panel_FarbeIndividuell, "OnDoubleClick")
                                F.Button_Schliessen.PerformClick()
                            End Sub)
        End Using

        Dim Liste As List(Of MDL_Hauptmodul.TermineStruct) = TermineIm(12, 2026)
        Assert.Equal({4, 9}, Liste.Select(Function(T) T.Kategorie))
        Assert.Equal({Color.OrangeRed.ToArgb, Color.Teal.ToArgb}, Liste.Select(Function(T) T.FarbeINTEGER))
        ' Reloading the settings shows that Teal was persisted as LastColor, and the next new
        ' entry offers it preset in its individual panel.
        Global.SimpleCalendar.My.MySettings.Default.Reload()
        Assert.Equal(Color.Teal.ToArgb, Global.SimpleCalendar.My.MySettings.Default.LastColor.ToArgb)
        NeuerTermin(17, Sub(F) Assert.Equal(Color.Teal.ToArgb, F.Panel_FarbeIndividuell.BackColor.ToArgb))
    End Sub
End Class
