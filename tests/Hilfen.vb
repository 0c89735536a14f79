Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh data folder as the start sets it, the program's default form
''' instances, and answers to the dialogs that the forms open.
''' </summary>
Module Hilfen

    Private Fehler As Exception

    ReadOnly Property Formulare As Global.SimpleCalendar.My.MyProject.MyForms
        Get
            Return Global.SimpleCalendar.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' German culture and an empty data folder, as Main sets them, with the default category
    ''' colours; the forms of an earlier test are closed.
    ''' </summary>
    Function NeuerDatenordner() As String
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "SimpleCalendarTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Ordner)
        Global.SimpleCalendar.My.MySettings.Default.Datenverzeichnis = Ordner
        TerminDatenbankDatei = Path.Combine(Ordner, "termine.SC1")
        LadeEinstellungen()
        Formulare.FRM_Hauptform = Nothing
        Formulare.FRM_Termin = Nothing
        Formulare.FRM_TerminBearbeiten = Nothing
        Return Ordner
    End Function

    ''' <summary>
    ''' Runs Aktion once the program shows Formular, then closes the form if it is still open. A
    ''' failure inside is thrown again by ZeigeModal.
    ''' </summary>
    Sub BeimOeffnen(Formular As Form, Aktion As Action)
        Dim Uhr As New Timer With {.Interval = 50}
        AddHandler Uhr.Tick,
            Sub()
                If Not Formular.Visible Then Exit Sub
                Uhr.Stop()
                Try
                    Aktion()
                Catch ex As Exception
                    If Fehler Is Nothing Then Fehler = ex
                End Try
                If Formular.Visible Then Formular.Close()
            End Sub
        Uhr.Start()
    End Sub

    ''' <summary>Shows Formular modally, as the main window does, and runs Aktion in it.</summary>
    Sub ZeigeModal(Formular As Form, Aktion As Action)
        Fehler = Nothing
        BeimOeffnen(Formular, Aktion)
        Formular.ShowDialog()
        If Fehler IsNot Nothing Then Throw New Exception("Im Formular " & Formular.Name, Fehler)
    End Sub

    ''' <summary>Raises an event of a control as the user's input does, for example OnClick.</summary>
    Sub Ereignis(Steuerelement As Control, Methode As String, Optional Daten As EventArgs = Nothing)
        If Daten Is Nothing Then Daten = EventArgs.Empty
        Steuerelement.GetType().GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Daten.GetType()}, Nothing).Invoke(Steuerelement, {Daten})
    End Sub

    ''' <summary>A new appointment on a day of December 2026, as the main window opens it.</summary>
    Sub NeuerTermin(Tag As Integer, Aktion As Action(Of FRM_TerminBearbeiten))
        AktuellerMonat = 12
        AktuellesJahr = 2026
        LadeTermine(AktuellerMonat, AktuellesJahr)
        GewaehlterTag = Tag
        GewaehlterEintragIndex = -1
        ZeigeModal(Formulare.FRM_TerminBearbeiten, Sub() Aktion(Formulare.FRM_TerminBearbeiten))
    End Sub

    ''' <summary>The appointments of a month as LadeTermine loads them.</summary>
    Function TermineIm(Monat As Integer, Jahr As Integer) As List(Of MDL_Hauptmodul.TermineStruct)
        LadeTermine(Monat, Jahr)
        Return Termine.Take(MaxTermineLoaded).ToList()
    End Function

    ''' <summary>
    ''' Answers each message box and common dialog (colour, print) that opens while it lives: it
    ''' records the message and closes the dialog with Antwort, after running Vorher.
    ''' </summary>
    Class Dialoge
        Implements IDisposable

        ReadOnly Meldungen As New List(Of String)
        ReadOnly Erledigt As New HashSet(Of Form)
        ReadOnly Uhr As New Timer With {.Interval = 50}

        Sub New(Optional Antwort As DialogResult = DialogResult.OK, Optional Vorher As Action = Nothing)
            AddHandler Uhr.Tick,
                Sub()
                    For Each Dialog As Form In Application.OpenForms.OfType(Of Form)().ToList()
                        If Dialog.GetType().DeclaringType Is Nothing OrElse Not Erledigt.Add(Dialog) Then Continue For
                        Dim Text As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Meldungen.Add(If(Text Is Nothing, Dialog.Text, CStr(Text.GetValue(Dialog))))
                        If Vorher IsNot Nothing Then Vorher()
                        Dialog.DialogResult = Antwort
                    Next
                End Sub
            Uhr.Start()
        End Sub

        ReadOnly Property Texte As List(Of String)
            Get
                Return Meldungen
            End Get
        End Property

        Sub Dispose() Implements IDisposable.Dispose
            Uhr.Dispose()
        End Sub
    End Class
End Module
