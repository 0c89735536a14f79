''' <summary>
''' Job 12, print: FRM_Termin's print dialog, then one page on the default printer, which here is
''' CUPS with cups-pdf writing the page to ~/PDF (see README).
''' </summary>
Public Class DruckTests

    Private Shared Function Werkzeug(Programm As String, Argumente As String) As String
        ' Output can only be redirected when UseShellExecute is False; the output is read to its
        ' end before the process is disposed.
        Dim Start As New ProcessStartInfo(Programm, Argumente) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Lauf As Process = Process.Start(Start)
            Return Lauf.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Sub Drucken_NachOkEineSeiteMitKurztextUndStatus_AbbrechenDrucktNichts()
        NeuerDatenordner()
        ' On 15 December 2026 this is the only appointment, so after loading it sits in slot 0.
        NeuerTermin(15, Sub(F)
                            F.TextBox_Kurztext.Text = "Druckprobe"
                            F.TextBox_Langtext.Text = "Bitte Unterlagen mitbringen"
                            F.Button_Schliessen.PerformClick()
                        End Sub)
        Dim Ausgabe As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(Ausgabe)
        ' The one second taken off keeps a PDF stamped in the same second, while older files in
        ' ~/PDF are left out.
        Dim Beginn As Date = Now.AddSeconds(-1)
        LadeTermine(12, 2026)
        GewaehlterEintragIndex = 0
        Dim Gedruckt As Func(Of String()) = Function() Directory.GetFiles(Ausgabe).Where(Function(D) File.GetLastWriteTime(D) >= Beginn).ToArray()

        Using New Dialoge(DialogResult.Cancel)
            ZeigeModal(Formulare.FRM_Termin, Sub() Formulare.FRM_Termin.Button_Drucken.PerformClick())
        End Using
        ' The print job goes through CUPS on its own time, so the test waits before checking that
        ' Cancel produced nothing.
        Threading.Thread.Sleep(3000)
        Assert.Empty(Gedruckt())
        Using New Dialoge(DialogResult.OK)
            ZeigeModal(Formulare.FRM_Termin, Sub() Formulare.FRM_Termin.Button_Drucken.PerformClick())
        End Using
        ' This polls once a second for up to 60 seconds until cups-pdf has written the page.
        For Warten As Integer = 1 To 60
            Threading.Thread.Sleep(1000)
            If Gedruckt().Length > 0 Then Exit For
        Next

        Dim Seite As String = Assert.Single(Gedruckt())
        ' The extra second gives cups-pdf time to finish writing the file before pdfinfo reads it.
        Threading.Thread.Sleep(1000)
        Assert.Matches("Pages:\s+1\b", Werkzeug("pdfinfo", """" & Seite & """"))
        Dim Text As String = Werkzeug("pdftotext", """" & Seite & """ -")
        Assert.Contains("Druckprobe", Text)
        ' The appointment was never marked done, so the page carries that status.
        Assert.Contains("nicht erledigt", Text)
        Assert.Contains("Bitte Unterlagen mitbringen", Text)
    End Sub
End Class
