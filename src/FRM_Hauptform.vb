''' <summary>
''' The main window: the month AktuellerMonat/AktuellesJahr in the day cells 1 to 42 of
''' PanelContainer, Monday first. Clicking an appointment shows it; clicking a day's number or the
''' free space of its list makes a new appointment on that day.
''' </summary>
Public Class FRM_Hauptform

    ' The number of cells before day 1 of the month, so cell I shows day I - Versatz.
    Private Versatz As Integer

    Private Sub FRM_Hauptform_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Simple Calendar - " & VariableProduktVersion & " - " & VollversionsText
        Dim Breite As Integer = Panel_Kalender.ClientSize.Width \ 7
        Dim Hoehe As Integer = (Panel_Kalender.ClientSize.Height - 20) \ 6
        For I As Integer = 1 To 7
            Dim Wochentag As New Label With {.Text = WeekdayName(I, False, FirstDayOfWeek.Monday), .TextAlign = ContentAlignment.MiddleCenter}
            Wochentag.SetBounds((I - 1) * Breite, 0, Breite, 20)
            Panel_Kalender.Controls.Add(Wochentag)
        Next
        For I As Integer = 1 To 42
            PanelContainer(I) = New Panel With {.BorderStyle = BorderStyle.FixedSingle}
            PanelContainer(I).SetBounds(((I - 1) Mod 7) * Breite, 20 + ((I - 1) \ 7) * Hoehe, Breite, Hoehe)
            ListViewContainer(I) = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .HeaderStyle = ColumnHeaderStyle.None, .FullRowSelect = True, .BorderStyle = BorderStyle.None, .Tag = I}
            ListViewContainer(I).Columns.Add("", Breite - 6)
            Feiertagslabel(I) = New Label With {.Dock = DockStyle.Top, .Height = 16, .ForeColor = Color.DarkRed, .Font = New Font(GlobalFontName, 7)}
            DatumsLabel(I) = New Label With {.Dock = DockStyle.Top, .Height = 20, .Font = New Font(GlobalFontName, GlobalFontSize, FontStyle.Bold), .Tag = I}
            ' Docking takes the controls from the last added, so the number comes first.
            PanelContainer(I).Controls.AddRange({ListViewContainer(I), Feiertagslabel(I), DatumsLabel(I)})
            AddHandler ListViewContainer(I).MouseUp, AddressOf ListViewContainer_MouseUp
            AddHandler DatumsLabel(I).Click, AddressOf DatumsLabel_Click
            Panel_Kalender.Controls.Add(PanelContainer(I))
        Next
        ZeigeMonat()
    End Sub

    ''' <summary>
    ''' Loads the appointments of the month with LadeTermine and fills the cells with the day
    ''' numbers, holiday names and short texts in the appointments' colours.
    ''' </summary>
    Sub ZeigeMonat()
        LadeTermine(AktuellerMonat, AktuellesJahr)
        Label_Monat.Text = MonthName(AktuellerMonat) & " " & AktuellesJahr.ToString
        Versatz = Weekday(DateSerial(AktuellesJahr, AktuellerMonat, 1), FirstDayOfWeek.Monday) - 1
        Dim Tage As Integer = Date.DaysInMonth(AktuellesJahr, AktuellerMonat)
        For I As Integer = 1 To 42
            Dim Tag As Integer = I - Versatz
            Dim ImMonat As Boolean = Tag >= 1 And Tag <= Tage
            ListViewContainer(I).Items.Clear()
            ListViewContainer(I).BackColor = If(ImMonat, Color.White, Color.Gainsboro)
            PanelContainer(I).BackColor = ListViewContainer(I).BackColor
            DatumsLabel(I).Text = If(ImMonat, Tag.ToString, "")
            Feiertagslabel(I).Text = If(ImMonat, GetFeiertag(Tag, AktuellerMonat, AktuellesJahr), "")
        Next
        For I As Integer = 0 To MaxTermineLoaded - 1
            ListViewContainer(Termine(I).Tag + Versatz).Items.Add(New ListViewItem(Termine(I).KurzText) With {.Tag = I, .BackColor = Color.FromArgb(Termine(I).FarbeINTEGER)})
        Next
        ' Mono does not repaint lists changed while a dialog was open; this draws them at once.
        Panel_Kalender.Refresh()
    End Sub

    Private Sub ListViewContainer_MouseUp(sender As Object, e As MouseEventArgs)
        Dim Eintrag As ListViewItem = CType(sender, ListView).GetItemAt(e.X, e.Y)
        If Eintrag Is Nothing Then
            NeuerTermin(CType(sender, ListView).Tag)
        Else
            GewaehlterEintragIndex = Eintrag.Tag
            FRM_Termin.ShowDialog()
            ZeigeMonat()
        End If
    End Sub

    Private Sub DatumsLabel_Click(sender As Object, e As EventArgs)
        NeuerTermin(CType(sender, Label).Tag)
    End Sub

    Private Sub NeuerTermin(ByVal Zelle As Integer)
        If DatumsLabel(Zelle).Text = "" Then Exit Sub
        GewaehlterTag = Zelle - Versatz
        GewaehlterEintragIndex = -1
        FRM_TerminBearbeiten.ShowDialog()
        ZeigeMonat()
    End Sub

    Private Sub Button_Zurueck_Click(sender As Object, e As EventArgs) Handles Button_Zurueck.Click
        AktuellerMonat -= 1
        If AktuellerMonat = 0 Then
            AktuellerMonat = 12
            AktuellesJahr -= 1
        End If
        ZeigeMonat()
    End Sub

    Private Sub Button_Vor_Click(sender As Object, e As EventArgs) Handles Button_Vor.Click
        AktuellerMonat += 1
        If AktuellerMonat = 13 Then
            AktuellerMonat = 1
            AktuellesJahr += 1
        End If
        ZeigeMonat()
    End Sub
End Class
