''' <summary>
''' Edits one calendar entry held in the shared Termine array at GewaehlterEintragIndex: on load it
''' fills a free slot with defaults when the index is -1 and copies the entry into the form, and on
''' saving SpeichereFormularDatenDerTermine parses the boxes back into the entry.
''' Button_Schliessen_Click then decides how the entry is written: as a single entry, as a yearly or
''' monthly series through SpeichereJaehrlich or SpeichereMonatlich, or as a whole-day span of up to
''' 32 days split into one entry per day. Follow entries take new slots by raising MaxTermineLoaded
''' and point back to the head through VerknuepfteID, while the head itself holds "j", "m" or its
''' day count. The date 01.01.2001 marks an unused EndTag, Endzeit or WiederholenBis, and
''' CheckBox_GanzerTag chooses whether the second box holds a start time or an end date.
''' </summary>
Public Class FRM_TerminBearbeiten

    ''' <summary>
    ''' Copies every form field into the selected entry. The start box, the second box and the
    ''' repeat-end box must already parse, because DateTime.Parse throws on unreadable text, which
    ''' is why Button_Schliessen_Click runs Datumsfelder_LostFocus first. VerknuepfteID is always
    ''' cleared here, so callers that need a link set it afterwards, as SpeichereJaehrlich,
    ''' SpeichereMonatlich and the span loop do, or restore it, as Button_Erledigt_Click does.
    ''' </summary>
    Sub SpeichereFormularDatenDerTermine()

        If CheckBox_GanzerTag.Checked = False Then
            ' Timed mode: the date box plus the time box make the start, e.g. 05.03. and 14:30
            ' give 05.03. 14:30. The end time is put on the same day, and EndTag gets the marker
            ' date that Load reads as a timed entry.
            Termine(GewaehlterEintragIndex).TerminDatum = DateTime.Parse(TextBox_Startdatum.Text & " " & TextBox_StartUhrzeit_und_EndDatum.Text)
            Termine(GewaehlterEintragIndex).StartTagUndZeit = DateTime.Parse(TextBox_Startdatum.Text & " " & TextBox_StartUhrzeit_und_EndDatum.Text)
            Termine(GewaehlterEintragIndex).EndTag = DateTime.Parse("01.01.2001")
            Termine(GewaehlterEintragIndex).Endzeit = DateTime.Parse(TextBox_Startdatum.Text & " " & TextBox_EndUhrzeit.Text)
        Else
            ' Whole-day mode: the second box holds the end date, so TerminDatum and
            ' StartTagUndZeit are midnight of the start day, EndTag is the end day, and Endzeit
            ' takes the marker date instead.
            Termine(GewaehlterEintragIndex).TerminDatum = DateTime.Parse(TextBox_Startdatum.Text)
            Termine(GewaehlterEintragIndex).StartTagUndZeit = DateTime.Parse(TextBox_Startdatum.Text)
            Termine(GewaehlterEintragIndex).EndTag = DateTime.Parse(TextBox_StartUhrzeit_und_EndDatum.Text)
            Termine(GewaehlterEintragIndex).Endzeit = DateTime.Parse("01.01.2001")
        End If


        Termine(GewaehlterEintragIndex).KurzText = TextBox_Kurztext.Text
        Termine(GewaehlterEintragIndex).LangText_memo = TextBox_Langtext.Text
        Termine(GewaehlterEintragIndex).FarbeINTEGER = Panel_Farbe.BackColor.ToArgb
        ' Tag, Monat and Jahr are derived from TerminDatum as day, month and four-digit year text,
        ' so they have to follow the branch above that sets TerminDatum.
        Termine(GewaehlterEintragIndex).Tag = Format(Termine(GewaehlterEintragIndex).TerminDatum, "dd")
        Termine(GewaehlterEintragIndex).Monat = Format(Termine(GewaehlterEintragIndex).TerminDatum, "MM")
        Termine(GewaehlterEintragIndex).Jahr = Format(Termine(GewaehlterEintragIndex).TerminDatum, "yyyy")
        Termine(GewaehlterEintragIndex).Bearbeiter = TextBox_Bearbeiter.Text
        Termine(GewaehlterEintragIndex).Email = TextBox_Email.Text
        Termine(GewaehlterEintragIndex).Telefon = TextBox_Telefon.Text
        Termine(GewaehlterEintragIndex).Verweis = TextBox_Verweis.Text
        ' Geaendertam is stamped on every call, which includes the done toggle in
        ' Button_Erledigt_Click.
        Termine(GewaehlterEintragIndex).Geaendertam = Now
        Termine(GewaehlterEintragIndex).VerknuepfteID = ""
        ' Wiederholen takes the combo text as it stands, and Button_Schliessen_Click has already
        ' reduced unknown text to "keine". WiederholenBis is parsed even for "keine", so the box
        ' must hold a readable date then too; Load fills it from the stored value, which is the
        ' marker date for a new entry.
        Termine(GewaehlterEintragIndex).Wiederholen = ComboBox_Wiederholen.Text
        Termine(GewaehlterEintragIndex).WiederholenBis = DateTime.Parse(TextBox_WiederholungBis.Text)
    End Sub


    ''' <summary>
    ''' Saves and closes, in this order: normalise the date and time boxes, derive a short text,
    ''' refuse an empty entry, hand a linked entry to LoescheTermin, store the form, then write it
    ''' as a single entry, a series or a day span. Each return path resets the wait cursor.
    ''' </summary>
    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        ' The click can come while the last edited box still holds raw input such as "9", so the
        ' same checks as leaving a date or time box run here; afterwards the start box and the
        ' second box parse.
        Datumsfelder_LostFocus(sender, e)


        ' The wait cursor is set and DoEvents lets the form show it before the writes, which can
        ' be many for a long series.
        Application.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' Same short-text rule as TextBox_Langtext_LostFocus: the first 35 characters with line
        ' breaks turned into spaces, plus " ..." when the long text is longer, e.g. a 50-character
        ' text gives 35 characters and " ...", 39 in all.
        If TextBox_Kurztext.Text = "" Then
            TextBox_Kurztext.Text = Replace(Strings.Left(TextBox_Langtext.Text, 35), vbNewLine, " ")
            If TextBox_Langtext.Text.Length > 35 Then
                TextBox_Kurztext.Text &= " ..."
            End If
        End If
        ' The short text was just filled from any non-empty long text, so this only fires when the
        ' long text is empty as well.
        If TextBox_Kurztext.Text = "" And TextBox_Langtext.Text = "" Then
            MessageBox.Show("Füllen Sie bitte mindestens Kurztext oder Inhalt aus!", "Füllen Sie bitte mindestens Kurztext oder Inhalt aus!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Application.UseWaitCursor = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Must run before SpeichereFormularDatenDerTermine, which clears VerknuepfteID. An entry
        ' carrying any link value is passed to LoescheTermin with True before the head and its
        ' follow entries are written again below.
        If Termine(GewaehlterEintragIndex).VerknuepfteID <> "" Then
            LoescheTermin(GewaehlterEintragIndex, True)
        End If

        ' The combo also accepts typed text; anything but the two repetitions saves a single entry.
        If ComboBox_Wiederholen.Text <> "jährlich" And ComboBox_Wiederholen.Text <> "monatlich" Then ComboBox_Wiederholen.Text = "keine"
        ' Called after the combo has been reduced to one of three texts, since this copies the
        ' combo text into Wiederholen.
        SpeichereFormularDatenDerTermine()

        ' Timed entries and one-day whole-day entries take the repetition path, while multi-day
        ' spans never repeat.
        If CheckBox_GanzerTag.Checked = False Or TextBox_Startdatum.Text = TextBox_StartUhrzeit_und_EndDatum.Text Then
            ' The combo now holds exactly one of "keine", "jährlich" and "monatlich", so exactly
            ' one of these three writes runs.
            If ComboBox_Wiederholen.Text = "keine" Then
                SchreibeTermin(GewaehlterEintragIndex)
            End If
            If ComboBox_Wiederholen.Text = "jährlich" Then
                SpeichereJaehrlich()
            End If
            If ComboBox_Wiederholen.Text = "monatlich" Then
                SpeichereMonatlich()
            End If

            Application.UseWaitCursor = False
            Me.Cursor = Cursors.Default
            Me.Close()
            Exit Sub
        End If

        ' Only multi-day whole-day entries reach this point, with both boxes holding dates that
        ' Datumsfelder_LostFocus accepted or replaced.
        Dim Startdate As Date
        Dim Enddate As Date
        Startdate = DateTime.Parse(TextBox_Startdatum.Text)
        Enddate = DateTime.Parse(TextBox_StartUhrzeit_und_EndDatum.Text)
        ' DateDiff with "d" counts day boundaries, e.g. 03.05. to 06.05. gives 3, so one head and
        ' three follow entries cover four days. With an end before the start the count is
        ' negative, the loop below runs zero times and only the head is written, with that count
        ' as its link.
        Dim TageDifferenz As Integer = DateDiff("d", Startdate, Enddate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        ' At most 31 follow entries plus the head are allowed; 01.03. to 02.04. gives 32 and is
        ' refused before SchreibeTermin is called.
        If TageDifferenz > 31 Then
            MessageBox.Show("Termine können maximal 31 Tage lang sein!", "Termine können maximal 31 Tage lang sein!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Application.UseWaitCursor = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' A span head stores its day count as its link value, while series heads store "j" or "m".
        Termine(GewaehlterEintragIndex).VerknuepfteID = TageDifferenz.ToString
        SchreibeTermin(GewaehlterEintragIndex)

        For I As Integer = 1 To TageDifferenz
            MaxTermineLoaded += 1
            Termine(MaxTermineLoaded) = Termine(GewaehlterEintragIndex)
            Termine(MaxTermineLoaded).InterneID = System.Guid.NewGuid.ToString
            Termine(MaxTermineLoaded).VerknuepfteID = Termine(GewaehlterEintragIndex).InterneID
            Termine(MaxTermineLoaded).StartTagUndZeit = Termine(GewaehlterEintragIndex).StartTagUndZeit.AddDays(I)
            Termine(MaxTermineLoaded).EndTag = Termine(MaxTermineLoaded).StartTagUndZeit
            Termine(MaxTermineLoaded).TerminDatum = Termine(GewaehlterEintragIndex).TerminDatum.AddDays(I)
            ' Tag, Monat and Jahr are rebuilt from the shifted TerminDatum; after the copy from
            ' the head they would still name the head's day.
            Termine(MaxTermineLoaded).Tag = Termine(MaxTermineLoaded).TerminDatum.Day
            Termine(MaxTermineLoaded).Monat = Termine(MaxTermineLoaded).TerminDatum.Month
            Termine(MaxTermineLoaded).Jahr = Termine(MaxTermineLoaded).TerminDatum.Year
            SchreibeTermin(MaxTermineLoaded)
        Next
        Me.Close()

        Application.UseWaitCursor = False
        Me.Cursor = Cursors.Default
        Exit Sub


    End Sub

    ''' <summary>
    ''' Writes the head marked "j", then one follow entry per full year up to the date in
    ''' TextBox_WiederholungBis. SpeichereFormularDatenDerTermine must have run first, since the
    ''' follow entries are shifted copies of the stored head.
    ''' </summary>
    Sub SpeichereJaehrlich()
        Termine(GewaehlterEintragIndex).VerknuepfteID = "j"
        SchreibeTermin(GewaehlterEintragIndex)
        Dim Startdate As Date
        Dim Enddate As Date
        Startdate = DateTime.Parse(TextBox_Startdatum.Text)
        Enddate = DateTime.Parse(TextBox_WiederholungBis.Text)
        ' Calendar years from start to end, less one when that many years from the start would lie
        ' after the end. A default end ten years ahead gives 10 follow entries; an end one and a
        ' half years ahead gives 1.
        Dim JahreDifferenz As Integer = DateDiff("yyyy", Startdate, Enddate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        If Startdate.AddYears(JahreDifferenz) > Enddate Then JahreDifferenz -= 1

        ' With an end less than a year after the start, or before it, the count is below 1 and only
        ' the head entry marked "j" has been written.
        If JahreDifferenz < 1 Then Exit Sub

        ' Each offset counts from the head, so a head on 29.02. gives 28.02. in years without that
        ' day and 29.02. again in the next leap year, instead of staying on 28.02.
        For I As Integer = 1 To JahreDifferenz
            MaxTermineLoaded += 1
            Termine(MaxTermineLoaded) = Termine(GewaehlterEintragIndex)
            Termine(MaxTermineLoaded).InterneID = System.Guid.NewGuid.ToString
            Termine(MaxTermineLoaded).VerknuepfteID = Termine(GewaehlterEintragIndex).InterneID
            Termine(MaxTermineLoaded).StartTagUndZeit = Termine(GewaehlterEintragIndex).StartTagUndZeit.AddYears(I)
            ' Endzeit and EndTag only move when they hold a real date: a timed head has the marker
            ' in EndTag and a whole-day head has it in Endzeit, and shifting the marker would make
            ' it a date that the marker tests in Load and here no longer match.
            If Termine(MaxTermineLoaded).Endzeit.ToString("dd.MM.yyyy") <> "01.01.2001" Then Termine(MaxTermineLoaded).Endzeit = Termine(MaxTermineLoaded).Endzeit.AddYears(I)
            If Termine(MaxTermineLoaded).EndTag.ToString("dd.MM.yyyy") <> "01.01.2001" Then Termine(MaxTermineLoaded).EndTag = Termine(MaxTermineLoaded).EndTag.AddYears(I)
            Termine(MaxTermineLoaded).TerminDatum = Termine(GewaehlterEintragIndex).TerminDatum.AddYears(I)
            Termine(MaxTermineLoaded).Tag = Termine(MaxTermineLoaded).TerminDatum.Day
            Termine(MaxTermineLoaded).Monat = Termine(MaxTermineLoaded).TerminDatum.Month
            Termine(MaxTermineLoaded).Jahr = Termine(MaxTermineLoaded).TerminDatum.Year
            SchreibeTermin(MaxTermineLoaded)
        Next

    End Sub

    ''' <summary>
    ''' Same scheme as SpeichereJaehrlich with whole months: the head is marked "m" and follow
    ''' entries are written at offsets of 1 to MonateDifferenz months up to TextBox_WiederholungBis.
    ''' </summary>
    Sub SpeichereMonatlich()
        Termine(GewaehlterEintragIndex).VerknuepfteID = "m"
        SchreibeTermin(GewaehlterEintragIndex)
        Dim Startdate As Date
        Dim Enddate As Date
        Startdate = DateTime.Parse(TextBox_Startdatum.Text)
        Enddate = DateTime.Parse(TextBox_WiederholungBis.Text)
        ' Calendar months from start to end, less one when that many months from the start would
        ' lie after the end. A default end twelve months ahead gives 12 follow entries; from 17.12.
        ' to 02.01. there is none.
        Dim MonateDifferenz As Integer = DateDiff("m", Startdate, Enddate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        If Startdate.AddMonths(MonateDifferenz) > Enddate Then MonateDifferenz -= 1

        ' With an end less than a month after the start, or before it, the count is below 1 and
        ' only the head entry marked "m" has been written.
        If MonateDifferenz < 1 Then Exit Sub

        ' Offsets again count from the head, so a head on 31.01. gives 28.02. or 29.02., then
        ' 31.03., 30.04. and 31.05.; building each entry from the previous one would keep the
        ' shortened day.
        For I As Integer = 1 To MonateDifferenz
            MaxTermineLoaded += 1
            Termine(MaxTermineLoaded) = Termine(GewaehlterEintragIndex)
            Termine(MaxTermineLoaded).InterneID = System.Guid.NewGuid.ToString
            Termine(MaxTermineLoaded).VerknuepfteID = Termine(GewaehlterEintragIndex).InterneID
            Termine(MaxTermineLoaded).StartTagUndZeit = Termine(GewaehlterEintragIndex).StartTagUndZeit.AddMonths(I)
            ' The marker test keeps the unused end field as it is, as in the yearly loop, so Load
            ' still tells timed and whole-day entries apart.
            If Termine(MaxTermineLoaded).Endzeit.ToString("dd.MM.yyyy") <> "01.01.2001" Then Termine(MaxTermineLoaded).Endzeit = Termine(MaxTermineLoaded).Endzeit.AddMonths(I)
            If Termine(MaxTermineLoaded).EndTag.ToString("dd.MM.yyyy") <> "01.01.2001" Then Termine(MaxTermineLoaded).EndTag = Termine(MaxTermineLoaded).EndTag.AddMonths(I)
            Termine(MaxTermineLoaded).TerminDatum = Termine(GewaehlterEintragIndex).TerminDatum.AddMonths(I)
            Termine(MaxTermineLoaded).Tag = Termine(MaxTermineLoaded).TerminDatum.Day
            Termine(MaxTermineLoaded).Monat = Termine(MaxTermineLoaded).TerminDatum.Month
            Termine(MaxTermineLoaded).Jahr = Termine(MaxTermineLoaded).TerminDatum.Year
            SchreibeTermin(MaxTermineLoaded)
        Next

    End Sub

    ''' <summary>
    ''' Flips the done flag, saves the current form contents together with it and closes the form.
    ''' Only the selected entry is written here; its InterneID and the new flag value then go to
    ''' TermineAlsErledigtMarkieren.
    ''' </summary>
    Private Sub Button_Erledigt_Click(sender As Object, e As EventArgs) Handles Button_Erledigt.Click
        If Termine(GewaehlterEintragIndex).erledigt = False Then
            Termine(GewaehlterEintragIndex).erledigt = True
        Else : Termine(GewaehlterEintragIndex).erledigt = False
        End If

        ' The toggle is stored together with the current form contents. The link, which
        ' SpeichereFormularDatenDerTermine clears, stays as it was, so a series or span head keeps it.
        Dim VerknuepfteID As String = Termine(GewaehlterEintragIndex).VerknuepfteID
        SpeichereFormularDatenDerTermine()
        Termine(GewaehlterEintragIndex).VerknuepfteID = VerknuepfteID
        SchreibeTermin(GewaehlterEintragIndex)

        TermineAlsErledigtMarkieren(Termine(GewaehlterEintragIndex).InterneID, Termine(GewaehlterEintragIndex).erledigt)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared handler for the eight category labels: the label's back colour becomes the chosen
    ''' colour and its Tag the category number. Kategorie is set on the entry at once, while the
    ''' colour reaches FarbeINTEGER only on save, when SpeichereFormularDatenDerTermine reads
    ''' Panel_Farbe.
    ''' </summary>
    Private Sub Label_Farbe_Click(sender As Object, e As EventArgs) Handles Label_Farbe1.Click, Label_Farbe2.Click, Label_Farbe3.Click, Label_Farbe4.Click, Label_Farbe5.Click, Label_Farbe6.Click, Label_Farbe7.Click, Label_Farbe8.Click
        Panel_Farbe.BackColor = CType(sender, Label).BackColor
        Termine(GewaehlterEintragIndex).Kategorie = CType(sender, Label).Tag
    End Sub


    ''' <summary>
    ''' Prepares the selected entry and fills the form from it. An index of -1 means a new entry,
    ''' for which a free slot is claimed and given defaults; everything after that reads
    ''' Termine(GewaehlterEintragIndex).
    ''' </summary>
    Private Sub FRM_TerminBearbeiten_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        If GewaehlterEintragIndex = -1 Then ' falls neuer Termin erstellt wird wo es vielleicht noch gar keine Termine in der DB gibt
            ' The scan stops at the first slot with an empty InterneID. That slot becomes both the
            ' selected entry and MaxTermineLoaded, so the follow entries created on save go into
            ' the slots after it.
            For I As Integer = 1 To MaxTermineEver
                If Termine(I).InterneID = "" Then
                    Dim D As String
                    GewaehlterEintragIndex = I
                    MaxTermineLoaded = I
                    ' Parsed from day.month.year text at 10:00; with the end 30 minutes later
                    ' below, a new entry opens as a timed 10:00 to 10:30 entry on the selected
                    ' day.
                    D = GewaehlterTag.ToString & "." & AktuellerMonat.ToString & "." & AktuellesJahr.ToString & " 10:00:00"
                    Dim NeuerTerminDatum As DateTime
                    NeuerTerminDatum = DateTime.Parse(D)
                    Termine(I).TerminDatum = NeuerTerminDatum
                    Termine(I).Tag = GewaehlterTag
                    Termine(I).Monat = AktuellerMonat
                    Termine(I).Jahr = AktuellesJahr
                    Termine(I).StartTagUndZeit = NeuerTerminDatum
                    Termine(I).InterneID = System.Guid.NewGuid.ToString
                    Termine(I).VerknuepfteID = ""
                    Termine(I).KurzText = ""
                    Termine(I).LangText_memo = ""
                    Termine(I).Bearbeiter = My.Settings.Bearbeiter
                    Termine(I).Email = ""
                    Termine(I).Telefon = ""
                    Termine(I).Verweis = ""
                    ' The marker in EndTag makes the display below take the timed branch.
                    ' WiederholenBis holds the marker too, which the repetition combo replaces
                    ' with a default end when a repetition is chosen.
                    Termine(I).EndTag = DateTime.Parse("01.01.2001")
                    Termine(I).Endzeit = NeuerTerminDatum.AddMinutes(30)
                    Termine(I).erledigt = False
                    Termine(I).Erstelltam = Now
                    Termine(I).Geaendertam = Now
                    ' Category 1 with white as the colour; category 9 is what the custom-colour
                    ' handlers set.
                    Termine(I).Kategorie = 1
                    Termine(I).Wiederholen = "keine"
                    Termine(I).WiederholenBis = DateTime.Parse("01.01.2001")
                    Termine(I).FarbeINTEGER = Color.White.ToArgb
                    Exit For
                End If
            Next
        End If


        ' The eight category swatches and labels take colour and name from Einstellungen(1) to
        ' Einstellungen(8); the label colours are what Label_Farbe_Click later copies into
        ' Panel_Farbe.
        Panel_Farbe1.BackColor = Einstellungen(1).KategorieFarbe
        Label_Farbe1.BackColor = Einstellungen(1).KategorieFarbe
        Label_Farbe1.Text = Einstellungen(1).KategorieName
        Panel_Farbe2.BackColor = Einstellungen(2).KategorieFarbe
        Label_Farbe2.BackColor = Einstellungen(2).KategorieFarbe
        Label_Farbe2.Text = Einstellungen(2).KategorieName
        Panel_Farbe3.BackColor = Einstellungen(3).KategorieFarbe
        Label_Farbe3.BackColor = Einstellungen(3).KategorieFarbe
        Label_Farbe3.Text = Einstellungen(3).KategorieName
        Panel_Farbe4.BackColor = Einstellungen(4).KategorieFarbe
        Label_Farbe4.BackColor = Einstellungen(4).KategorieFarbe
        Label_Farbe4.Text = Einstellungen(4).KategorieName
        Panel_Farbe5.BackColor = Einstellungen(5).KategorieFarbe
        Label_Farbe5.BackColor = Einstellungen(5).KategorieFarbe
        Label_Farbe5.Text = Einstellungen(5).KategorieName
        Panel_Farbe6.BackColor = Einstellungen(6).KategorieFarbe
        Label_Farbe6.BackColor = Einstellungen(6).KategorieFarbe
        Label_Farbe6.Text = Einstellungen(6).KategorieName
        Panel_Farbe7.BackColor = Einstellungen(7).KategorieFarbe
        Label_Farbe7.BackColor = Einstellungen(7).KategorieFarbe
        Label_Farbe7.Text = Einstellungen(7).KategorieName
        Panel_Farbe8.BackColor = Einstellungen(8).KategorieFarbe
        Label_Farbe8.BackColor = Einstellungen(8).KategorieFarbe
        Label_Farbe8.Text = Einstellungen(8).KategorieName
        ' The custom swatch shows the last colour taken from the dialog, and its dots label turns
        ' white on dark colours (brightness below 0.5) and black otherwise.
        Panel_FarbeIndividuell.BackColor = My.Settings.LastColor
        If Panel_FarbeIndividuell.BackColor.GetBrightness < 0.5 Then
            Label_FarbeIndividuellPunkte.ForeColor = Color.White
        Else
            Label_FarbeIndividuellPunkte.ForeColor = Color.Black
        End If

        ' The marker in EndTag decides the mode: a timed entry shows its date, start time and end
        ' time, while a whole-day entry shows start and end dates with the end-time box and its
        ' "bis" label hidden.
        If Termine(GewaehlterEintragIndex).EndTag.ToString("dd.MM.yyyy") = "01.01.2001" Then

            ' ein Zeitpunkt
            TextBox_Startdatum.Text = Format(Termine(GewaehlterEintragIndex).TerminDatum, "dd.MM.yyyy")
            ' StartTagUndZeit supplies the start time and Endzeit the end time, both shown as
            ' HH:mm.
            TextBox_StartUhrzeit_und_EndDatum.Text = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("HH:mm")
            TextBox_EndUhrzeit.Text = Termine(GewaehlterEintragIndex).Endzeit.ToString("HH:mm")
            CheckBox_GanzerTag.Checked = False
            Label_StartUhrzeit_und_enddatum.Text = "Uhrzeit:"
            Label_bis.Visible = True
            TextBox_EndUhrzeit.Visible = True
            PictureBox_Ende.Visible = False
            Panel_Wiederholung.Visible = True

        Else
            ' mehrere Zeitpunkte
            TextBox_Startdatum.Text = Format(Termine(GewaehlterEintragIndex).TerminDatum, "dd.MM.yyyy")
            TextBox_StartUhrzeit_und_EndDatum.Text = Termine(GewaehlterEintragIndex).EndTag.ToString("dd.MM.yyyy")
            TextBox_EndUhrzeit.Text = ""
            CheckBox_GanzerTag.Checked = True
            Label_StartUhrzeit_und_enddatum.Text = "Termin Ende:"
            Label_bis.Visible = False
            TextBox_EndUhrzeit.Visible = False
            PictureBox_Ende.Visible = True
            ' Repetition is offered for a whole-day entry only when it covers a single day, the
            ' same rule Button_Schliessen_Click applies when saving; a stored multi-day span also
            ' has its combo reset to "keine".
            If Termine(GewaehlterEintragIndex).TerminDatum.ToString("dd.MM.yyyy") = Termine(GewaehlterEintragIndex).EndTag.ToString("dd.MM.yyyy") Then
                Panel_Wiederholung.Visible = True
            Else
                Panel_Wiederholung.Visible = False
                ComboBox_Wiederholen.Text = "keine"

            End If

        End If

        Label_aenderung.Text = "erstellt am " & Termine(GewaehlterEintragIndex).Erstelltam.ToString & vbNewLine & "zuletzt geändert am " & Termine(GewaehlterEintragIndex).Geaendertam.ToString

        TextBox_Langtext.Text = Termine(GewaehlterEintragIndex).LangText_memo
        TextBox_Telefon.Text = Termine(GewaehlterEintragIndex).Telefon
        TextBox_Email.Text = Termine(GewaehlterEintragIndex).Email
        TextBox_Bearbeiter.Text = Termine(GewaehlterEintragIndex).Bearbeiter
        TextBox_Verweis.Text = Termine(GewaehlterEintragIndex).Verweis
        TextBox_Kurztext.Text = Termine(GewaehlterEintragIndex).KurzText
        ' The repeat-end box and its picker are shown only for a repetition other than "keine".
        ' The stored end date is put in the box in both cases, so the save can parse it.
        If Termine(GewaehlterEintragIndex).Wiederholen = "keine" Then
            ComboBox_Wiederholen.Text = Termine(GewaehlterEintragIndex).Wiederholen
            TextBox_WiederholungBis.Text = Termine(GewaehlterEintragIndex).WiederholenBis.ToString("dd.MM.yyyy")
            Label_wiederholung.Visible = False
            TextBox_WiederholungBis.Visible = False
            PictureBox_Wiederholung.Visible = False
        Else
            ComboBox_Wiederholen.Text = Termine(GewaehlterEintragIndex).Wiederholen
            TextBox_WiederholungBis.Text = Termine(GewaehlterEintragIndex).WiederholenBis.ToString("dd.MM.yyyy")
            Label_wiederholung.Visible = True
            TextBox_WiederholungBis.Visible = True
            PictureBox_Wiederholung.Visible = True
        End If


        ' The chosen colour is rebuilt from the stored ARGB integer, the reverse of the ToArgb
        ' call in SpeichereFormularDatenDerTermine.
        Panel_Farbe.BackColor = Color.FromArgb(Termine(GewaehlterEintragIndex).FarbeINTEGER)
        If Termine(GewaehlterEintragIndex).erledigt = False Then
            Button_Erledigt.Text = "erledigt"
        Else : Button_Erledigt.Text = "nicht erledigt"
        End If
        ' Focus goes to the long text with the caret placed after its last character.
        TextBox_Langtext.Select()
        TextBox_Langtext.SelectionStart = TextBox_Langtext.Text.Length

    End Sub

    Private Sub TextBox_Langtext_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Langtext.TextChanged

    End Sub

    ''' <summary>
    ''' Fills an empty short text from the long text as soon as the long text is left, with the
    ''' 35-character rule that is also applied on save; a short text the user typed is never
    ''' overwritten.
    ''' </summary>
    Private Sub TextBox_Langtext_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Langtext.LostFocus
        If TextBox_Kurztext.Text = "" Then
            TextBox_Kurztext.Text = Replace(Strings.Left(TextBox_Langtext.Text, 35), vbNewLine, " ")
            If TextBox_Langtext.Text.Length > 35 Then
                TextBox_Kurztext.Text &= " ..."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared check for the start box, the second box and the end-time box, also run by
    ''' Button_Schliessen_Click. Unreadable input gets a message and a fallback, today for dates and
    ''' 10:30 for times, so that the save can parse the boxes.
    ''' </summary>
    Private Sub Datumsfelder_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Startdatum.LostFocus, TextBox_EndUhrzeit.LostFocus, TextBox_StartUhrzeit_und_EndDatum.LostFocus
        Dim Datum As DateTime

        ' In whole-day mode both boxes hold dates. An unreadable start is replaced by today, and a
        ' second pass then checks the end box.
        If CheckBox_GanzerTag.Checked = True Then

            If DateTime.TryParse(TextBox_Startdatum.Text, Datum) = False Then
                MessageBox.Show("Datum ungültig!", "Datum ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TextBox_Startdatum.Text = Format(Now, "dd.MM.yyyy")
                Datumsfelder_LostFocus(sender, e)
            Else
                If DateTime.TryParse(TextBox_StartUhrzeit_und_EndDatum.Text, Datum) = False Then
                    MessageBox.Show("Datum ungültig!", "Datum ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TextBox_StartUhrzeit_und_EndDatum.Text = Format(Now, "dd.MM.yyyy")
                End If
            End If

        Else

            ' Spaces are removed first, so "14 : 30" is read as "14:30".
            TextBox_Startdatum.Text = Replace(TextBox_Startdatum.Text, " ", "")

            If DateTime.TryParse(TextBox_Startdatum.Text, Datum) = False Then
                MessageBox.Show("Datum ungültig!", "Datum ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TextBox_Startdatum.Text = Format(Now, "dd.MM.yyyy")
                ' The start is readable now, so a second pass checks the times. Every time fallback
                ' exits early, so the start and end comparison below is skipped.
                Datumsfelder_LostFocus(sender, e)
                Exit Sub
            Else
                With TextBox_StartUhrzeit_und_EndDatum
                    .Text = Replace(.Text, " ", "")
                    ' Once TryParse has failed, short input is completed by its length: one digit
                    ' such as "9" becomes "09:00", two digits such as "14" become "14:00", three
                    ' characters with a colon such as "14:" become "14:00", and four digits such
                    ' as "1430" become "14:30". Anything else, for example "930", gets the message
                    ' and 10:30.
                    If DateTime.TryParse(.Text, Datum) = False Then
                        If .Text.Length = 1 And InStr(.Text, ":") = 0 Then
                            .Text = "0" & .Text & ":00"
                            If DateTime.TryParse(.Text, Datum) = False Then
                                MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                .Text = "10:30"
                                Exit Sub
                            End If
                            ' A completed start time also moves the end time to one hour later,
                            ' e.g. "9" gives 09:00 to 10:00; a start time that was already
                            ' readable leaves the end box as typed.
                            TextBox_EndUhrzeit.Text = DateTime.Parse(.Text).AddHours(1).ToString("HH:mm")
                        ElseIf .Text.Length = 2 And InStr(.Text, ":") = 0 Then
                            .Text += ":00"
                            If DateTime.TryParse(.Text, Datum) = False Then
                                MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                .Text = "10:30"
                                Exit Sub
                            End If
                            TextBox_EndUhrzeit.Text = DateTime.Parse(.Text).AddHours(1).ToString("HH:mm")
                        ElseIf .Text.Length = 3 And InStr(.Text, ":") <> 0 Then
                            .Text += "00"
                            If DateTime.TryParse(.Text, Datum) = False Then
                                MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                .Text = "10:30"
                                Exit Sub
                            End If
                            TextBox_EndUhrzeit.Text = DateTime.Parse(.Text).AddHours(1).ToString("HH:mm")
                        ElseIf .Text.Length = 4 And InStr(.Text, ":") = 0 Then
                            .Text = Strings.Left(.Text, 2) & ":" + Strings.Right(.Text, 2)
                            If DateTime.TryParse(.Text, Datum) = False Then
                                MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                .Text = "10:30"
                                Exit Sub
                            End If
                            TextBox_EndUhrzeit.Text = DateTime.Parse(.Text).AddHours(1).ToString("HH:mm")
                        Else
                            MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            .Text = "10:30"
                            Exit Sub
                        End If
                    End If
                End With
                ' The end box is completed in the same way for one digit, two digits and three
                ' characters with a colon, without touching the start time; other unreadable text
                ' gets the message and 10:30.
                With TextBox_EndUhrzeit
                    .Text = Replace(.Text, " ", "")
                    If DateTime.TryParse(.Text, Datum) = False Then
                        If .Text.Length = 1 And InStr(.Text, ":") = 0 Then
                            .Text = "0" & .Text & ":00"
                            If DateTime.TryParse(.Text, Datum) = False Then
                                MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                .Text = "10:30"
                                Exit Sub
                            End If
                        ElseIf .Text.Length = 2 And InStr(.Text, ":") = 0 Then
                            .Text += ":00"
                            If DateTime.TryParse(.Text, Datum) = False Then
                                MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                .Text = "10:30"
                                Exit Sub
                            End If
                        ElseIf .Text.Length = 3 And InStr(.Text, ":") <> 0 Then
                            .Text += "00"
                            If DateTime.TryParse(.Text, Datum) = False Then
                                MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                .Text = "10:30"
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("Uhrzeit ungültig!", "Uhrzeit ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            .Text = "10:30"
                            Exit Sub
                        End If
                    End If
                End With
                ' Both texts are times only, so Parse puts them on the same day and the comparison
                ' is by clock time. An end not after the start is set 30 minutes past the start,
                ' e.g. 14:00 to 13:00 becomes 14:00 to 14:30; from 23:45 the result wraps to
                ' 00:15, which the next test catches.
                If DateTime.Parse(TextBox_StartUhrzeit_und_EndDatum.Text) >= DateTime.Parse(TextBox_EndUhrzeit.Text) Then
                    TextBox_EndUhrzeit.Text = DateTime.Parse(TextBox_StartUhrzeit_und_EndDatum.Text).AddMinutes(30).ToString("HH:mm")
                    If DateTime.Parse(TextBox_EndUhrzeit.Text) <= DateTime.Parse(TextBox_StartUhrzeit_und_EndDatum.Text) Then
                        TextBox_EndUhrzeit.Text = "23:59" ' wenn sich 23.59 mit auto add 30 min überschneidet
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub CheckBox_GanzerTag_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_GanzerTag.CheckedChanged

    End Sub

    ''' <summary>
    ''' Checked already holds the new mode when Click is raised. Switching back to timed reloads
    ''' date and times from the stored entry, not from the boxes. Switching to whole-day makes
    ''' EndTag equal to TerminDatum, so the entry starts as a one-day span with repetition still
    ''' available.
    ''' </summary>
    Private Sub CheckBox_GanzerTag_Click(sender As Object, e As EventArgs) Handles CheckBox_GanzerTag.Click

        If CheckBox_GanzerTag.Checked = False Then
            ' ein Zeitpunkt
            TextBox_Startdatum.Text = Format(Termine(GewaehlterEintragIndex).TerminDatum, "dd.MM.yyyy")
            TextBox_StartUhrzeit_und_EndDatum.Text = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("HH:mm")
            TextBox_EndUhrzeit.Text = Termine(GewaehlterEintragIndex).Endzeit.ToString("HH:mm")
            Label_StartUhrzeit_und_enddatum.Text = "Uhrzeit:"
            Label_bis.Visible = True
            TextBox_EndUhrzeit.Visible = True
            PictureBox_Ende.Visible = False
            Panel_Wiederholung.Visible = True

        Else
            ' mehrere Zeitpunkte
            Termine(GewaehlterEintragIndex).EndTag = Termine(GewaehlterEintragIndex).TerminDatum
            TextBox_Startdatum.Text = Format(Termine(GewaehlterEintragIndex).TerminDatum, "dd.MM.yyyy")
            TextBox_StartUhrzeit_und_EndDatum.Text = Termine(GewaehlterEintragIndex).EndTag.ToString("dd.MM.yyyy")
            TextBox_EndUhrzeit.Text = ""
            Label_StartUhrzeit_und_enddatum.Text = "Termin Ende:"
            Label_bis.Visible = False
            TextBox_EndUhrzeit.Visible = False
            PictureBox_Ende.Visible = True
            If TextBox_Startdatum.Text = TextBox_StartUhrzeit_und_EndDatum.Text Then
                Panel_Wiederholung.Visible = True
            Else
                Panel_Wiederholung.Visible = False
                ComboBox_Wiederholen.Text = "keine"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks first; with No nothing changes. Otherwise the selected entry is passed to LoescheTermin
    ''' with False and then with True before the form closes.
    ''' </summary>
    Private Sub Button_TerminLoeschen_Click(sender As Object, e As EventArgs) Handles Button_TerminLoeschen.Click
        Dim Entscheidung As DialogResult
        Entscheidung = MessageBox.Show("Möchten Sie wirklich diesen Termin und alle Wiederholungen löschen?", "Termin löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Entscheidung = DialogResult.No Then Exit Sub
        LoescheTermin(GewaehlterEintragIndex, False)
        LoescheTermin(GewaehlterEintragIndex, True)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks a custom colour in the dialog, starting from the current custom colour. It becomes the
    ''' custom swatch, the chosen colour and the stored LastColor for later forms, and the entry
    ''' takes category 9 and that colour at once.
    ''' </summary>
    Private Sub Panel_FarbeIndividuell_DoubleClick(sender As Object, e As EventArgs) Handles Panel_FarbeIndividuell.DoubleClick, Label_FarbeIndividuellPunkte.DoubleClick
        ColorDialog1.Color = Panel_FarbeIndividuell.BackColor
        ColorDialog1.FullOpen = True
        ColorDialog1.SolidColorOnly = True
        ColorDialog1.ShowDialog()
        Panel_FarbeIndividuell.BackColor = ColorDialog1.Color
        Panel_Farbe.BackColor = ColorDialog1.Color
        My.Settings.LastColor = ColorDialog1.Color
        My.Settings.Save()
        Termine(GewaehlterEintragIndex).Kategorie = 9
        Termine(GewaehlterEintragIndex).FarbeINTEGER = ColorDialog1.Color.ToArgb
        If Panel_FarbeIndividuell.BackColor.GetBrightness < 0.5 Then
            Label_FarbeIndividuellPunkte.ForeColor = Color.White
        Else
            Label_FarbeIndividuellPunkte.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' A single click reuses the custom swatch's colour as category 9 without opening the dialog.
    ''' </summary>
    Private Sub Panel_FarbeIndividuell_Click(sender As Object, e As EventArgs) Handles Panel_FarbeIndividuell.Click, Label_FarbeIndividuellPunkte.Click
        Panel_Farbe.BackColor = Panel_FarbeIndividuell.BackColor
        Termine(GewaehlterEintragIndex).Kategorie = 9
        Termine(GewaehlterEintragIndex).FarbeINTEGER = Panel_FarbeIndividuell.BackColor.ToArgb
    End Sub


    Private Sub TextBox_StartUhrzeit_und_EndDatum_TextChanged(sender As Object, e As EventArgs) Handles TextBox_StartUhrzeit_und_EndDatum.TextChanged

    End Sub

    ''' <summary>
    ''' Toggles the start calendar. When it opens, it shows the date in the start box, or today when
    ''' that box does not parse, and sits 10 pixels to the right of the picture.
    ''' </summary>
    Private Sub PictureBox_Start_Click(sender As Object, e As EventArgs) Handles PictureBox_Start.Click
        With MonthCalendar_start
            If .Visible = True Then
                .Visible = False
            Else
                Dim D As DateTime
                If DateTime.TryParse(TextBox_Startdatum.Text, D) = True Then
                    .SelectionStart = DateTime.Parse(TextBox_Startdatum.Text)
                Else
                    .SelectionStart = Now
                End If
                .Left = PictureBox_Start.Left + PictureBox_Start.Width + 10
                .Top = PictureBox_Start.Top
                .Visible = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' A picked start date fills the start box and TerminDatum right away, and the repetition rule
    ''' below is then applied to the new date.
    ''' </summary>
    Private Sub MonthCalendar_start_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_start.DateSelected
        TextBox_Startdatum.Text = Format(MonthCalendar_start.SelectionStart, "dd.MM.yyyy")
        Termine(GewaehlterEintragIndex).TerminDatum = MonthCalendar_start.SelectionStart
        MonthCalendar_start.Visible = False
        ' Repetition is offered for timed entries, and for whole-day entries only when the start and
        ' end texts are equal. Otherwise the choice is reset to "keine".
        If CheckBox_GanzerTag.Checked = False Or TextBox_Startdatum.Text = TextBox_StartUhrzeit_und_EndDatum.Text Then
            Panel_Wiederholung.Visible = True
        Else : Panel_Wiederholung.Visible = False
            ComboBox_Wiederholen.Text = "keine"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the end calendar, opened at the date in the second box or today, and placed
    ''' at the same spot as the start calendar.
    ''' </summary>
    Private Sub PictureBox_Ende_Click(sender As Object, e As EventArgs) Handles PictureBox_Ende.Click
        With MonthCalendar_end
            If .Visible = True Then
                .Visible = False
            Else
                Dim D As DateTime
                If DateTime.TryParse(TextBox_StartUhrzeit_und_EndDatum.Text, D) = True Then
                    .SelectionStart = DateTime.Parse(TextBox_StartUhrzeit_und_EndDatum.Text)
                Else
                    .SelectionStart = Now
                End If

                .Left = PictureBox_Start.Left + PictureBox_Start.Width + 10
                .Top = PictureBox_Start.Top
                .Visible = True
            End If
        End With
    End Sub

    Private Sub MonthCalendar_end_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_end.DateChanged

    End Sub

    ''' <summary>
    ''' A picked end date fills the second box and EndTag. Repetition stays available only when the
    ''' start and end texts are equal, which means a one-day span.
    ''' </summary>
    Private Sub MonthCalendar_end_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_end.DateSelected
        TextBox_StartUhrzeit_und_EndDatum.Text = Format(MonthCalendar_end.SelectionStart, "dd.MM.yyyy")
        Termine(GewaehlterEintragIndex).EndTag = MonthCalendar_end.SelectionStart
        MonthCalendar_end.Visible = False
        If TextBox_Startdatum.Text = TextBox_StartUhrzeit_und_EndDatum.Text Then
            Panel_Wiederholung.Visible = True
        Else : Panel_Wiederholung.Visible = False
            ComboBox_Wiederholen.Text = "keine"
        End If
    End Sub

    Private Sub TextBox_EndUhrzeit_TextChanged(sender As Object, e As EventArgs) Handles TextBox_EndUhrzeit.TextChanged

    End Sub

    Private Sub MonthCalendar_start_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_start.DateChanged

    End Sub

    ''' <summary>
    ''' Shows the repeat-end box and picker for any choice other than "keine". While WiederholenBis
    ''' still holds the marker date, a default is set from TerminDatum, 12 months ahead for monthly
    ''' and 10 years ahead for yearly, and shown in the box. Once set it is kept, so switching from
    ''' monthly to yearly leaves the 12-month end in place.
    ''' </summary>
    Private Sub ComboBox_Wiederholen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Wiederholen.SelectedIndexChanged
        If ComboBox_Wiederholen.Text = "keine" Then
            Label_wiederholung.Visible = False
            TextBox_WiederholungBis.Visible = False
            PictureBox_Wiederholung.Visible = False
        Else
            Label_wiederholung.Visible = True
            TextBox_WiederholungBis.Visible = True
            PictureBox_Wiederholung.Visible = True

            If Termine(GewaehlterEintragIndex).WiederholenBis.ToString("dd.MM.yyyy") = "01.01.2001" Then
                Select Case ComboBox_Wiederholen.Text
                    Case "monatlich"
                        Termine(GewaehlterEintragIndex).WiederholenBis = Termine(GewaehlterEintragIndex).TerminDatum.AddMonths(12)
                    Case "jährlich"
                        Termine(GewaehlterEintragIndex).WiederholenBis = Termine(GewaehlterEintragIndex).TerminDatum.AddYears(10)
                End Select
                TextBox_WiederholungBis.Text = Termine(GewaehlterEintragIndex).WiederholenBis.ToString("dd.MM.yyyy")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles the repeat-end calendar at a fixed position. It opens at the date in the box unless
    ''' that date is the marker or unreadable; then it opens 12 months or 10 years from today,
    ''' depending on the chosen repetition.
    ''' </summary>
    Private Sub PictureBox_Wiederholung_Click(sender As Object, e As EventArgs) Handles PictureBox_Wiederholung.Click
        With MonthCalendar_Wiederholung
            If .Visible = True Then
                .Visible = False
            Else
                Dim D As DateTime
                If DateTime.TryParse(TextBox_WiederholungBis.Text, D) = True Then
                    .SelectionStart = DateTime.Parse(TextBox_WiederholungBis.Text)
                    If .SelectionStart.ToString("dd.MM.yyyy") = "01.01.2001" Then

                        Select Case ComboBox_Wiederholen.Text
                            Case "monatlich"
                                .SelectionStart = Now.AddMonths(12)
                            Case "jährlich"
                                .SelectionStart = Now.AddYears(10)
                        End Select

                    End If
                Else

                    Select Case ComboBox_Wiederholen.Text
                        Case "monatlich"
                            .SelectionStart = Now.AddMonths(12)
                        Case "jährlich"
                            .SelectionStart = Now.AddYears(10)
                    End Select

                End If
                .Left = 689
                .Top = 290

                .Visible = True

            End If
        End With
    End Sub

    Private Sub TextBox_WiederholungBis_TextChanged(sender As Object, e As EventArgs) Handles TextBox_WiederholungBis.TextChanged

    End Sub

    Private Sub TextBox_WiederholungBis_Click(sender As Object, e As EventArgs) Handles TextBox_WiederholungBis.Click
        MonthCalendar_Wiederholung.Visible = False
    End Sub

    ''' <summary>
    ''' Checks the repeat end when the box is left. Unreadable text, or an end before the start
    ''' date, is replaced by today plus 12 months for monthly or today plus one year for yearly;
    ''' with "keine" the text stays as it is after the message.
    ''' </summary>
    Private Sub TextBox_WiederholungBis_LostFocus(sender As Object, e As EventArgs) Handles TextBox_WiederholungBis.LostFocus
        Dim Datum As DateTime


        If DateTime.TryParse(TextBox_WiederholungBis.Text, Datum) = False Then
            MessageBox.Show("Wiederholungsdatum ungültig!", "Datum ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Select Case ComboBox_Wiederholen.Text
                Case "monatlich"
                    TextBox_WiederholungBis.Text = Format(Now.AddMonths(12), "dd.MM.yyyy")
                Case "jährlich"
                    TextBox_WiederholungBis.Text = Format(Now.AddYears(1), "dd.MM.yyyy")
            End Select
        Else
            If DateTime.Parse(TextBox_Startdatum.Text) > DateTime.Parse(TextBox_WiederholungBis.Text) Then
                MessageBox.Show("Wiederholungsenddatum muss in der Zukunft liegen!", "Datum ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Select Case ComboBox_Wiederholen.Text
                    Case "monatlich"
                        TextBox_WiederholungBis.Text = Format(Now.AddMonths(12), "dd.MM.yyyy")
                    Case "jährlich"
                        TextBox_WiederholungBis.Text = Format(Now.AddYears(1), "dd.MM.yyyy")
                End Select
            End If
        End If

    End Sub

    Private Sub MonthCalendar_Wiederholung_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Wiederholung.DateChanged

    End Sub

    ''' <summary>
    ''' A picked repeat end only fills the box; WiederholenBis is taken from the box when the form
    ''' is saved.
    ''' </summary>
    Private Sub MonthCalendar_Wiederholung_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Wiederholung.DateSelected
        TextBox_WiederholungBis.Text = Format(MonthCalendar_Wiederholung.SelectionStart, "dd.MM.yyyy")
        MonthCalendar_Wiederholung.Visible = False
    End Sub

    Private Sub TextBox_Kurztext_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Kurztext.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the support page through the shell's default handler.
    ''' </summary>
    Private Sub Button_Help_Click(sender As Object, e As EventArgs) Handles Button_Help.Click
        Process.Start("https://support.example/support.asp")
    End Sub
End Class
