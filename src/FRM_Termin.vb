''' <summary>
''' Shows one calendar entry, the one at GewaehlterEintragIndex in the shared Termine collection, as
''' a detail view and offers actions on it. Load fills the labels, the panel colors and the
''' done-button caption from that entry. The print handler lays out the same fields again with
''' drawing calls, so a change to one display path usually needs the matching change in the other.
''' The done button flips the entry's erledigt flag, hands it to SchreibeTermin and
''' TermineAlsErledigtMarkieren, then closes. The index must point at a valid entry before the form
''' is shown, because every handler reads it directly.
''' </summary>
Public Class FRM_Termin

    Private Sub Button_Schliessen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub
    Private Sub Button_Erledigt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Erledigt.Click

        ' Toggles the flag on the stored entry itself: false becomes true and true becomes false.
        If Termine(GewaehlterEintragIndex).erledigt = False Then
            Termine(GewaehlterEintragIndex).erledigt = True
        Else
            Termine(GewaehlterEintragIndex).erledigt = False
        End If

        ' Both calls run after the toggle, so each receives the new value; the second gets the
        ' entry's InterneID and the flag rather than the index.
        SchreibeTermin(GewaehlterEintragIndex)

        TermineAlsErledigtMarkieren(Termine(GewaehlterEintragIndex).InterneID, Termine(GewaehlterEintragIndex).erledigt)

        Me.Close()

    End Sub
    Private Sub Button_bearbeiten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_bearbeiten.Click

        ' The detail form hides while the edit form is shown modally with the same position and
        ' size, so the edit form appears exactly in its place; ShowDialog blocks until it closes.
        Me.Visible = False
        FRM_TerminBearbeiten.StartPosition = FormStartPosition.Manual
        FRM_TerminBearbeiten.SetBounds(Me.Location.X, Me.Location.Y, Me.Width, Me.Height)
        FRM_TerminBearbeiten.ShowDialog()
        Me.Visible = True

        ' The form closes instead of refreshing its labels, so edited values are not shown here
        ' afterwards.
        Me.Close()

    End Sub
    ''' <summary>
    ''' Builds every label from the selected entry. The date line passes FirstDayOfWeek.Monday to
    ''' both Weekday and WeekdayName so their numbering agrees. For example, a Wednesday yields 3,
    ''' and WeekdayName(3, False, Monday) returns Wednesday's name in the current culture, followed
    ''' by the day, the full month name and the year.
    ''' </summary>
    Private Sub FRM_Termin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '' LABEL DATUM

        Label_Datum.Text = WeekdayName(Weekday(Termine(GewaehlterEintragIndex).TerminDatum, FirstDayOfWeek.Monday), False, FirstDayOfWeek.Monday) + ", " + Format(Termine(GewaehlterEintragIndex).TerminDatum, "dd. MMMM yyyy")

        ''LABEL ZEIT

        Dim CheckEndzeit As String
        ' The end time is compared as a dd.MM.yyyy string against a fixed date; only on a match is
        ' the entry treated as a day range read from EndTag.
        CheckEndzeit = Termine(GewaehlterEintragIndex).Endzeit.ToString("dd.MM.yyyy")

        If CheckEndzeit = "01.01.2001" Then

            'wenn der Termin über mehrere Tage geht
            Dim CheckEndTag As String
            CheckEndTag = Termine(GewaehlterEintragIndex).EndTag.ToString("dd.MM.yyyy")

            Dim CheckStartDatum As String
            CheckStartDatum = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd.MM.yyyy")

            ' If EndTag falls on the start's calendar day, only that one date is shown and the
            ' repetition panel stays visible; a real range hides the panel.
            If CheckEndTag = CheckStartDatum Then

                'unten anzeigen 
                Label_Uhrzeit.Text = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd. MMMM yyyy")

                'wiederholung anzeigen
                Panel_Wiederholung.Visible = True

            Else
                'unten anzeigen
                Label_Uhrzeit.Text = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd. MMMM yyyy") + " - " + Termine(GewaehlterEintragIndex).EndTag.ToString("dd. MMMM yyyy")

                'wiederholung ausblenden
                Panel_Wiederholung.Visible = False

            End If

        Else

            'wenn der Termin am selben Tag ist
            Label_Uhrzeit.Text = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("HH:mm") + " Uhr - " + Termine(GewaehlterEintragIndex).Endzeit.ToString("HH:mm") + " Uhr"

            'wiederholung anzeigen
            Panel_Wiederholung.Visible = True

        End If

        '' LABEL ÄNDERUNGSDATUM

        Label_aenderung.Text = "erstellt am " + Termine(GewaehlterEintragIndex).Erstelltam.ToString + vbNewLine + "zuletzt geändert am " +
                               Termine(GewaehlterEintragIndex).Geaendertam.ToString

        '' LABEL TERMINTEXT

        Label_TerminText.Text = Termine(GewaehlterEintragIndex).LangText_memo

        '' LABEL KONTAKTDATEN

        Label_Telefon.Text = Termine(GewaehlterEintragIndex).Telefon
        Label_Email.Text = Termine(GewaehlterEintragIndex).Email
        Label_Bearbeiter.Text = Termine(GewaehlterEintragIndex).Bearbeiter
        Label_Verweis.Text = Termine(GewaehlterEintragIndex).Verweis

        '' LABEL SONDERDATEN

        Label_Kurztext.Text = Termine(GewaehlterEintragIndex).KurzText

        ' The value "keine" is shown alone. Any other repetition text gets " bis " and the
        ' WiederholenBis date appended, so that date is only read when repetition is set.
        If Termine(GewaehlterEintragIndex).Wiederholen = "keine" Then
            Label_Wiederholung.Text = Termine(GewaehlterEintragIndex).Wiederholen
        Else
            Label_Wiederholung.Text = Termine(GewaehlterEintragIndex).Wiederholen + " bis " + Termine(GewaehlterEintragIndex).WiederholenBis.ToString("dd. MMMM yyyy")
        End If


        ''TERMINFARBE
        Panel_Farbe.BackColor = Color.FromArgb(Termine(GewaehlterEintragIndex).FarbeINTEGER)
        ' FromArgb(Integer) unpacks the stored value as alpha, red, green and blue bytes, so a
        ' value whose top byte is zero gives a fully transparent color.
        Panel_Unten.BackColor = Color.FromArgb(Termine(GewaehlterEintragIndex).FarbeINTEGER)

        ''ERLEDIGT-KNOPF

        If Termine(GewaehlterEintragIndex).erledigt = False Then
            ' The caption names the action a click will take, which is the opposite of the current
            ' state.
            Button_Erledigt.Text = "erledigt"
        Else
            Button_Erledigt.Text = "nicht erledigt"
        End If

    End Sub
    Private Sub Label_TerminText_Click(sender As Object, e As EventArgs) Handles Label_TerminText.Click
    End Sub
    Private Sub Panel_Unten_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Unten.Paint

    End Sub
    Private Sub Button_Help_Click(sender As Object, e As EventArgs) Handles Button_Help.Click
        ' Process.Start with a web address opens it with the system's default handler.
        System.Diagnostics.Process.Start("https://www.musterfirma.example/support.asp")
    End Sub

    Private Sub Button_Einladen_Click(sender As Object, e As EventArgs) Handles Button_Einladen.Click

        Dim mailSubject As String
        ' The subject carries the start date and time. Only spaces and CR LF pairs are encoded in
        ' it.
        mailSubject = "Terminbestätigung " + Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd. MMMM yyyy HH:mm")

        mailSubject = Replace(mailSubject, " ", "%20")
        mailSubject = Replace(mailSubject, vbCrLf, "%0D")


        Dim mailBody As String
        ' The body is the long text, three line breaks, then one line each for start, Bearbeiter
        ' and Verweis.
        mailBody = Termine(GewaehlterEintragIndex).LangText_memo + vbNewLine + vbNewLine + vbNewLine + "Termin: " _
                    + Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd. MMMM yyyy HH:mm") + vbNewLine _
                    + "Bearbeiter: " + Termine(GewaehlterEintragIndex).Bearbeiter + vbNewLine _
                    + "Verweis: " + Termine(GewaehlterEintragIndex).Verweis

        ' "%", "&", "#" and "?" would end or garble the body in the link, so they are escaped as
        ' well, "%" first.
        mailBody = Replace(Replace(Replace(Replace(mailBody, "%", "%25"), "&", "%26"), "#", "%23"), "?", "%3F")
        ' Spaces are encoded after the special characters. Each CR LF pair from vbNewLine becomes
        ' a single %0D, so "a b" + vbNewLine + "c" ends up as a%20b%0Dc.
        mailBody = Replace(mailBody, " ", "%20")
        mailBody = Replace(mailBody, vbCrLf, "%0D")

        ' The mailto link opens a new message in the default mail program, addressed to the
        ' entry's Email.
        System.Diagnostics.Process.Start("mailto:" + Termine(GewaehlterEintragIndex).Email + "?subject=" + mailSubject + "&body=" + mailBody)
    End Sub

    Private Sub Button_Drucken_Click(sender As Object, e As EventArgs) Handles Button_Drucken.Click

        ' Printing only starts if the dialog is confirmed. Print then raises PrintPage, which
        ' draws the layout.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1.DocumentName = "Test"
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' Draws a single page. HasMorePages is never set, so the document ends after this page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        'NUR DIE ZEILEN DIE WICHTIG SIND, DUPLIZIEREN EIGENTLICH ALLES WAS AUF DEN BILDSCHIRM ANGEZEIGT WIRD

        '' LABEL DATUM

        Dim druckDatum As String
        druckDatum = WeekdayName(Weekday(Termine(GewaehlterEintragIndex).TerminDatum, FirstDayOfWeek.Monday), False, FirstDayOfWeek.Monday) + ", " + Format(Termine(GewaehlterEintragIndex).TerminDatum, "dd. MMMM yyyy")
        e.Graphics.DrawString(druckDatum, New Font("arial", 30), Brushes.Black, New Point(30, 30))

        ''LABEL ZEIT

        Dim druckZeit As String
        Dim CheckEndzeit As String
        CheckEndzeit = Termine(GewaehlterEintragIndex).Endzeit.ToString("dd.MM.yyyy")

        ' Uses the same time-range rules as Load, but the result is drawn text and there is no
        ' panel to toggle.
        If CheckEndzeit = "01.01.2001" Then

            'wenn der Termin über mehrere Tage geht
            Dim CheckEndTag As String
            CheckEndTag = Termine(GewaehlterEintragIndex).EndTag.ToString("dd.MM.yyyy")

            Dim CheckStartDatum As String
            CheckStartDatum = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd.MM.yyyy")

            If CheckEndTag = CheckStartDatum Then

                'unten anzeigen 
                druckZeit = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd. MMMM yyyy")

            Else
                'unten anzeigen
                druckZeit = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("dd. MMMM yyyy") + " - " + Termine(GewaehlterEintragIndex).EndTag.ToString("dd. MMMM yyyy")
            End If
        Else

            'wenn der Termin am selben Tag ist
            druckZeit = Termine(GewaehlterEintragIndex).StartTagUndZeit.ToString("HH:mm") + " Uhr - " + Termine(GewaehlterEintragIndex).Endzeit.ToString("HH:mm") + " Uhr"

        End If

        e.Graphics.DrawString(druckZeit, New Font("arial", 20), Brushes.Black, New Point(30, 80))


        ' A horizontal rule separates the date header from the detail rows.
        e.Graphics.DrawLine(Pens.Black, 30, 140, 800, 140)

        ''KONTAKTDATEN

        Dim druckKontaktdaten As Integer = 160

        ' Each detail row puts a bold caption at x 35 and its value at x 300, then moves down 25
        ' units. The rows land at 160, 185, 210, 235, 260 and 285, then 310 for Wiederholung and
        ' 335 for Status.
        e.Graphics.DrawString("erstellt am", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).Erstelltam.ToString, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))
        druckKontaktdaten = druckKontaktdaten + 25

        e.Graphics.DrawString("geändert am", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).Geaendertam.ToString, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))
        druckKontaktdaten = druckKontaktdaten + 25

        e.Graphics.DrawString("Telefon", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).Telefon, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))
        druckKontaktdaten = druckKontaktdaten + 25

        e.Graphics.DrawString("Email", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).Email, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))
        druckKontaktdaten = druckKontaktdaten + 25

        e.Graphics.DrawString("Verweis", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).Verweis, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))
        druckKontaktdaten = druckKontaktdaten + 25

        e.Graphics.DrawString("Bearbeiter", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).Bearbeiter, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))
        druckKontaktdaten = druckKontaktdaten + 25


        'DATEN ZUR WIEDERHOLUNG

        Dim druckWiederholung As String

        If Termine(GewaehlterEintragIndex).Wiederholen = "keine" Then
            druckWiederholung = Termine(GewaehlterEintragIndex).Wiederholen
        Else
            druckWiederholung = Termine(GewaehlterEintragIndex).Wiederholen + " bis " + Termine(GewaehlterEintragIndex).WiederholenBis.ToString("dd. MMMM yyyy")
        End If

        e.Graphics.DrawString("Wiederholung", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(druckWiederholung, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))
        druckKontaktdaten = druckKontaktdaten + 25

        'ERLEDIGT INFO

        Dim druckstatus As String

        ' Unlike the button caption, the printout states the current status itself.
        If Termine(GewaehlterEintragIndex).erledigt = False Then
            druckstatus = "nicht erledigt"
        Else
            druckstatus = "erledigt"
        End If

        e.Graphics.DrawString("Status", New Font("arial", 12, FontStyle.Bold), Brushes.Black, New Point(35, druckKontaktdaten))
        e.Graphics.DrawString(druckstatus, New Font("arial", 12), Brushes.Black, New Point(300, druckKontaktdaten))

        'KURZTEXT
        Dim druckKurztext As New RectangleF(28, 410, 800, 460)
        ' Drawing into a RectangleF wraps the short text at the rectangle's 800-unit width and
        ' clips it at the rectangle's height.
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).KurzText, New Font("arial", 20, FontStyle.Bold), Brushes.Black, druckKurztext)

        e.Graphics.DrawLine(Pens.Black, 30, 470, 800, 470)
        'LANGTEXT
        Dim druckLangtext As New RectangleF(30, 500, 800, 575)
        ' The long text wraps within 800 units and is clipped at 575 units of height, so it ends
        ' at y 1075, just above the footer at 1100.
        e.Graphics.DrawString(Termine(GewaehlterEintragIndex).LangText_memo, New Font("arial", 12), Brushes.Black, druckLangtext)

        ' The footer year is taken from the clock at print time.
        e.Graphics.DrawString("Gedruckt mit Simple Calendar 1.0 - © " + Year(Now).ToString + " musterfirma.example Software OG", New Font("arial", 8), Brushes.Black, New Point(30, 1100))
    End Sub
End Class
