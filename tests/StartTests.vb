''' <summary>Job 1, the start, and job 2, the month view of the main window.</summary>
Public Class StartTests

    <Fact>
    Sub Start_SchreibtKategorienfarbenUndLaeuftAlsFreieEdition()
        Dim Ordner As String = NeuerDatenordner()
        ' Without settings.SC1 the start behaves like a first run and has to write the file.
        File.Delete(Path.Combine(Ordner, "settings.SC1"))
        Dim Titel As String = ""
        ' When the main window appears, the timer reads its title and then closes the window,
        ' which lets Main return.
        BeimOeffnen(Formulare.FRM_Hauptform, Sub() Titel = Formulare.FRM_Hauptform.Text)

        Main()

        Assert.True(File.Exists(Path.Combine(Ordner, "settings.SC1")))
        Assert.Equal(Path.Combine(Ordner, "termine.SC1"), TerminDatenbankDatei)
        Assert.True(DemoModus)
        Assert.Equal("Simple Calendar - Version 14.06.2024 - Limited FREE Edition", Titel)
        ' The next start reads the colours back from settings.SC1.
        Einstellungen(3).KategorieFarbe = Color.Black
        ' The Black set in memory is overwritten by the saved DeepSkyBlue, which shows that
        ' LadeEinstellungen reads from the file.
        LadeEinstellungen()
        Assert.Equal(Color.YellowGreen, Einstellungen(1).KategorieFarbe)
        Assert.Equal(Color.DeepSkyBlue, Einstellungen(3).KategorieFarbe)
        Assert.Equal(Color.MediumTurquoise, Einstellungen(8).KategorieFarbe)
        ' Other types in settings.SC1 are refused, not built.
        Using Fremd As New MemoryStream()
            Serialize(Fremd, New ArrayList From {"Kategorie"})
            Fremd.Position = 0
            ' An ArrayList is not a type that Deserialize accepts, so it throws
            ' SerializationException instead of building the object.
            Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() Deserialize(Of Object)(Fremd))
        End Using
    End Sub

    <Fact>
    Sub Monatsansicht_ZeigtTageFeiertageUndTermineUndBlaettert()
        NeuerDatenordner()
        ' Only the long text is filled in, yet the list shows KurzText, so the test expects the
        ' short text to be filled from the long text when it is empty.
        NeuerTermin(24, Sub(F)
                            F.TextBox_Langtext.Text = "Bescherung"
                            F.Button_Schliessen.PerformClick()
                        End Sub)
        AktuellerMonat = 12
        AktuellesJahr = 2026

        ZeigeModal(Formulare.FRM_Hauptform,
            Sub()
                ' 1 December 2026 is a Tuesday, so cell 2 holds day 1 and cell 32 day 31.
                Assert.Equal("Dezember 2026", Formulare.FRM_Hauptform.Label_Monat.Text)
                Assert.Equal("", DatumsLabel(1).Text)
                Assert.Equal("1", DatumsLabel(2).Text)
                Assert.Equal("31", DatumsLabel(32).Text)
                Assert.Equal("", DatumsLabel(33).Text)
                ' 25 December lands in cell 25 + 1, because Versatz is 1 in this month.
                Assert.Equal("1. Weihnachtstag", Feiertagslabel(26).Text)
                Assert.Equal("Bescherung", ListViewContainer(25).Items(0).Text)
                Assert.Equal(0, ListViewContainer(26).Items.Count)

                ' A click on an appointment shows it; a click on a day's number makes a new one there.
                Dim Gezeigt As String = ""
                BeimOeffnen(Formulare.FRM_Termin, Sub() Gezeigt = Formulare.FRM_Termin.Label_Kurztext.Text)
                Dim Zeile As Rectangle = ListViewContainer(25).Items(0).Bounds
                ' The click point lies inside the row's bounds, so GetItemAt finds the item;
                ' OnMouseUp raises the MouseUp event that the handler listens to.
                Ereignis(ListViewContainer(25), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Zeile.X + 2, Zeile.Y + 2, 0))
                Assert.Equal("Bescherung", Gezeigt)
                BeimOeffnen(Formulare.FRM_TerminBearbeiten,
                            Sub()
                                Formulare.FRM_TerminBearbeiten.TextBox_Kurztext.Text = "Feier"
                                Formulare.FRM_TerminBearbeiten.Button_Schliessen.PerformClick()
                            End Sub)
                ' Cell 17 minus a Versatz of 1 gives day 16.
                Ereignis(DatumsLabel(17), "OnClick")
                ' ZeigeMonat runs again after the edit dialog closes, so the new appointment is
                ' already in the list.
                Assert.Equal("Feier", ListViewContainer(17).Items(0).Text)

                Formulare.FRM_Hauptform.Button_Vor.PerformClick()
                Assert.Equal("Januar 2027", Formulare.FRM_Hauptform.Label_Monat.Text)
                ' 1 January 2027 is a Friday, so Versatz is 4 and Neujahr is in cell 5; cell 25
                ' now shows day 21, which has no appointment.
                Assert.Equal("Neujahr", Feiertagslabel(5).Text)
                Assert.Equal(0, ListViewContainer(25).Items.Count)

                Formulare.FRM_Hauptform.Button_Zurueck.PerformClick()
                Formulare.FRM_Hauptform.Button_Zurueck.PerformClick()
                Assert.Equal("November 2026", Formulare.FRM_Hauptform.Label_Monat.Text)
                ' 1 November 2026 is a Sunday, so Versatz is 6 and day 1 is in cell 7.
                Assert.Equal("1", DatumsLabel(7).Text)
            End Sub)
    End Sub
    <Fact>
    Sub ZweiterStart_EndetWaehrendDerErsteLaeuft()
        ' The program is started through ShellStart, as it is started in use, with both paths
        ' quoted and a fresh data folder as the working directory.
        Dim Programm As New ProcessStartInfo("mono", String.Join(" ", {"ShellStart.exe", "SimpleCalendar.exe"}.Select(Function(Datei) """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Datei) & """"))) With {
            .UseShellExecute = False, .WorkingDirectory = NeuerDatenordner()}
        Dim Erster As Process = Process.Start(Programm)
        Dim Zweiter As Process = Nothing
        Try
            ' The five seconds give the first instance time to start before the second is
            ' launched.
            Threading.Thread.Sleep(5000)
            Zweiter = Process.Start(Programm)
            ' The second start must exit by itself within 15 seconds while the first keeps
            ' running.
            Assert.True(Zweiter.WaitForExit(15000))
            Assert.False(Erster.HasExited)
        Finally
            ' The Finally kills whatever is still running, so a failed assertion leaves no program
            ' open.
            For Each Instanz As Process In {Erster, Zweiter}
                If Instanz IsNot Nothing AndAlso Not Instanz.HasExited Then Instanz.Kill()
            Next
        End Try
    End Sub
End Class
