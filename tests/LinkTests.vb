''' <summary>
''' Jobs 13 and 14, invite and help: the links that FRM_Termin and FRM_TerminBearbeiten hand to
''' Process.Start reach the stand-in for xdg-open in stubs/bin, as under ShellStart (see README).
''' </summary>
Public Class LinkTests

    Shared Sub New()
        Dim Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "bin"))
        Environment.SetEnvironmentVariable("PATH", Stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' This patches Process.Start in the test's own application domain, once for the class,
        ' instead of starting a new domain through ShellStart.Main.
        Call New ShellStart().Einrichten()
    End Sub

    ''' <summary>The link that xdg-open recorded while Aktion ran.</summary>
    Private Shared Function Link(Aktion As Action) As String
        Dim Liste As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "xdg-open.txt")
        File.Delete(Liste)
        Aktion()
        Return Assert.Single(File.ReadAllLines(Liste))
    End Function

    <Fact>
    Sub Einladen_MailtoMitAdresseBetreffUndText()
        NeuerDatenordner()
        NeuerTermin(16, Sub(F)
                            F.TextBox_Kurztext.Text = "Besprechung"
                            F.TextBox_Langtext.Text = "Bitte Unterlagen" & vbCrLf & "mitbringen"
                            F.TextBox_StartUhrzeit_und_EndDatum.Text = "10:00"
                            F.TextBox_Email.Text = "kunde@example.org"
                            F.TextBox_Bearbeiter.Text = "Meier"
                            F.TextBox_Verweis.Text = "A 7"
                            F.Button_Schliessen.PerformClick()
                        End Sub)
        LadeTermine(12, 2026)
        GewaehlterEintragIndex = 0

        ' Spaces become %20 and each line break becomes %0D alone. The date is written out in
        ' German, and ä is not escaped.
        Assert.Equal("mailto:kunde@example.org?subject=Terminbestätigung%2016.%20Dezember%202026%2010:00" &
                     "&body=Bitte%20Unterlagen%0Dmitbringen%0D%0D%0DTermin:%2016.%20Dezember%202026%2010:00%0DBearbeiter:%20Meier%0DVerweis:%20A%207",
                     Link(Sub() ZeigeModal(Formulare.FRM_Termin, Sub() Formulare.FRM_Termin.Button_Einladen.PerformClick())))
    End Sub

    <Fact>
    Sub Hilfe_SupportSeiteDerAnsichtUndDerBearbeitung()
        NeuerDatenordner()
        NeuerTermin(16, Sub(F)
                            F.TextBox_Kurztext.Text = "Besprechung"
                            ' From the edit form the help button opens a different page than from
                            ' the view form below.
                            Assert.Equal("https://support.example/support.asp", Link(Sub() F.Button_Help.PerformClick()))
                            F.Button_Schliessen.PerformClick()
                        End Sub)
        LadeTermine(12, 2026)
        GewaehlterEintragIndex = 0
        Assert.Equal("https://www.musterfirma.example/support.asp",
                     Link(Sub() ZeigeModal(Formulare.FRM_Termin, Sub() Formulare.FRM_Termin.Button_Help.PerformClick())))
    End Sub
End Class
