Imports System.IO
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
''' <summary>
''' Starts the calendar application and holds the state its forms share: the current month and year,
''' selection and clipboard flags, arrays of controls, the appointment table and the category
''' settings. Main refuses a second instance by bringing the running window forward. It then sets
''' the German culture, settles the data folder and database path, checks the activation code, loads
''' settings and only then shows the main form modally. Settings travel as a Settingsstruct array
''' through Serialize and Deserialize with a binary formatter, and a binder limits which types the
''' settings file may contain. Helpers cover waiting, quote escaping, brightness and the per-user
''' identifier that the activation code is checked against.
''' </summary>
Module MDL_Hauptmodul
    Public VariableProduktVersion As String = "Version 14.06.2024"
    Public AktuellerMonat As Integer
    Public AktuellesJahr As Integer
    Public Programmverzeichnis As String = ""
    Public TerminDatenbankDatei As String = ""
    Public LetzteReiheweg As Boolean
    Public GewaehlterTag As Integer
    Public GewaehlterEintragText As String
    Public GewaehlterEintragIndex As Integer = -1
    Public GewaehlterZeitpunkt As String
    Public GlobalSuchbegriff As String = ""
    Public GlobalFontName As String = "Microsoft YaHei UI"
    Public GlobalFontSize As Single = 9.75
    Public EtwasistInZwischenspeicher As Boolean
    Public TerminGleichBearbeiten As Boolean
    Public AlterWindowsStatus As Integer
    Public DemoModus As Boolean
    Public VollversionsText As String
    Public NetzwerkAenderung As Boolean
    Public istGeradeBeimSpeichern As Boolean
    Public TermineStructFuerDatenBankErstellen As TermineStruct


    ''' <summary>
    ''' VB array bounds are inclusive, so each of these four arrays has 43 slots, indices 0 to 42.
    ''' </summary>
    Public PanelContainer(42) As Panel
    Public ListViewContainer(42) As ListView
    Public DatumsLabel(42) As Label
    Public Feiertagslabel(42) As Label
    Public MaxTermineEver As Integer = 20000
    Public MaxTermineLoaded As Integer = 0
    ''' <summary>
    ''' Sized once when the module initializes, giving 20001 slots. Changing MaxTermineEver later
    ''' does not resize it.
    ''' </summary>
    Public Termine(MaxTermineEver) As TermineStruct
    ''' <summary>
    ''' Two slots, indices 0 and 1.
    ''' </summary>
    Public TermineZwischenspeicher(1) As TermineStruct
    ''' <summary>
    ''' Eleven entries, 0 to 10. The defaults in LadeEinstellungen fill only 1 to 8.
    ''' </summary>
    Public Einstellungen(10) As Settingsstruct


    ''' <summary>
    ''' Needed because BinaryFormatter writes arrays of this structure to the settings file.
    ''' </summary>
    <Serializable>
    Public Structure Settingsstruct
        Public KategorieName As String
        Public KategorieFarbe As System.Drawing.Color
    End Structure


    Public Sub Main()
        ' Mono lists another instance as "mono-sgen" and this one after the assembly it was started with,
        ' so there the instances are the mono processes whose command line names the program; one that
        ' ends meanwhile is not counted.
        Dim MonoInstanzen As Integer = If(Environment.OSVersion.Platform = PlatformID.Unix, System.Diagnostics.Process.GetProcesses().Count(Function(P)
                ' /proc/<pid>/cmdline holds the arguments separated by NUL characters. For
                ' example, "mono-sgen", then a path ending in the assembly name plus ".exe",
                ' counts as an instance.
                Try
                    Dim Befehl() As String = File.ReadAllText("/proc/" & P.Id & "/cmdline").Split(ChrW(0))
                    Return Path.GetFileName(Befehl(0)).StartsWith("mono") AndAlso Befehl.Any(Function(Teil) Path.GetFileName(Teil) = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".exe")
                Catch
                    ' A process whose command line cannot be read, for example through lack of
                    ' permission, is not counted.
                    Return False
                End Try
            End Function), 0)
        ' The count includes this process itself, so only a result above one means another
        ' instance is running.
        If If(Environment.OSVersion.Platform = PlatformID.Unix, MonoInstanzen, System.Diagnostics.Process.GetProcessesByName(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name).Length) > 1 Then
            Dim processes() As Process = System.Diagnostics.Process.GetProcesses()
            For Each Prozess As Process In processes
                If Prozess.ProcessName.Contains("Simple Calendar") Then
                    ' Each match's window is found by its main window title. ShowWindow command 9
                    ' restores a minimized window before the second instance ends.
                    Dim hwnd As IntPtr = Win32Api.FindWindow(Nothing, Prozess.MainWindowTitle)
                    If Not hwnd.Equals(IntPtr.Zero) Then
                        Win32Api.SetForegroundWindow(hwnd)
                        Win32Api.ShowWindow(hwnd, 9)
                    End If
                End If
            Next
            End
        End If
        ' Fixes date and number formatting for Now, Month and the conversions below to German
        ' rules.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("de-DE")
        Application.EnableVisualStyles()


        ' Only Windows NT platforms are checked. Matching "indows" accepts either case of the
        ' leading W.
        If Environment.OSVersion.Platform = PlatformID.Win32NT And My.Computer.Info.OSFullName.Contains("indows 10") = False And My.Computer.Info.OSFullName.Contains("indows 11") = False Then
            MessageBox.Show("Windows 10 oder Windows 11 erforderlich!", "Windows 10 or Windows 11 expected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        InstalliereLokaleDateien()
        Programmverzeichnis = AppDomain.CurrentDomain.BaseDirectory

        ' An empty setting, or an unreachable folder answered with Yes, falls back to the fixed
        ' folder. No ends the program.
        If My.Settings.Datenverzeichnis <> "" Then
            If Directory.Exists(My.Settings.Datenverzeichnis) = False Then
                Dim Antwort As DialogResult = MessageBox.Show("Auf den Datenordner '" & My.Settings.Datenverzeichnis & "' kann nicht zugegriffen werden. Soll der lokale Anwendungs-Ordner als Datenordner verwendet werden?", "Kein Zugriff auf Datenordner", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If Antwort = DialogResult.No Then End
                My.Settings.Datenverzeichnis = "c:\SimpleCalendar"
            End If
        Else
            My.Settings.Datenverzeichnis = "c:\SimpleCalendar"
        End If

        ' CreateDirectory also creates any missing parent folders.
        If Directory.Exists(My.Settings.Datenverzeichnis) = False Then Directory.CreateDirectory(My.Settings.Datenverzeichnis)
        TerminDatenbankDatei = Path.Combine(My.Settings.Datenverzeichnis, "termine.SC1")


        PruefeDemomodus()

        AktuellerMonat = Month(Now)
        AktuellesJahr = Year(Now)


        ' Depends on Datenverzeichnis having been settled above, because the settings file lives
        ' there.
        LadeEinstellungen()
        ' Blocks until the main form closes. Main then returns and the application ends.
        FRM_Hauptform.ShowDialog()
    End Sub
    ''' <summary>
    ''' A command-line argument containing the marker disables demo mode without setting
    ''' VollversionsText. Otherwise the stored code is decoded and compared with HDDSN. HDDSN always
    ''' returns ten characters, so an empty code always leads to demo mode.
    ''' </summary>
    Public Sub PruefeDemomodus()
        For Each arg In My.Application.CommandLineArgs
            If InStr(arg, "vonflexxpro") <> 0 Then
                DemoModus = False
                Exit Sub
            End If
        Next
        Dim tmp As String = ""
        For i As Integer = 1 To My.Settings.Freischaltcode.Length
            ' Each character moves down one code point, for example "B" (66) becomes "A" (65).
            tmp &= Chr(Asc(Mid(My.Settings.Freischaltcode, i, 1)) - 1)
        Next
        If tmp = HDDSN() Then
            DemoModus = False
            VollversionsText = "PRO Edition"
        Else
            DemoModus = True
            VollversionsText = "Limited FREE Edition"
        End If
    End Sub

    Public Sub InstalliereLokaleDateien()
    End Sub

    Public Sub LadeEinstellungen()
        Try
            Dim EinstellungsDatei As String = Path.Combine(My.Settings.Datenverzeichnis, "settings.SC1")
            ' ReDim clears all eleven entries. If reading fails, the Catch leaves this empty array
            ' in place rather than the previous settings.
            ReDim Einstellungen(10)
            ' On first run, eight default colours go into entries 1 to 8 and are written at once,
            ' so the next start reads the file.
            If Not File.Exists(EinstellungsDatei) Then
                Einstellungen(1).KategorieFarbe = Color.YellowGreen
                Einstellungen(1).KategorieName = ""
                Einstellungen(2).KategorieFarbe = Color.Orange
                Einstellungen(2).KategorieName = ""
                Einstellungen(3).KategorieFarbe = Color.DeepSkyBlue
                Einstellungen(3).KategorieName = ""
                Einstellungen(4).KategorieFarbe = Color.OrangeRed
                Einstellungen(4).KategorieName = ""
                Einstellungen(5).KategorieFarbe = Color.Silver
                Einstellungen(5).KategorieName = ""
                Einstellungen(6).KategorieFarbe = Color.Violet
                Einstellungen(6).KategorieName = ""
                Einstellungen(7).KategorieFarbe = Color.White
                Einstellungen(7).KategorieName = ""
                Einstellungen(8).KategorieFarbe = Color.MediumTurquoise
                Einstellungen(8).KategorieName = ""
                SchreibeEinstellungen()
                Exit Sub
            End If
            Using fs As FileStream = New FileStream(EinstellungsDatei, FileMode.Open, FileAccess.Read)
                Einstellungen = Deserialize(Of Settingsstruct())(fs)
            End Using
        Catch
        End Try
    End Sub

    Public Sub SchreibeEinstellungen()
        Try
            Dim EinstellungsDatei As String = Path.Combine(My.Settings.Datenverzeichnis, "settings.SC1")
            ' FileMode.Create truncates an existing file. Errors are swallowed, so a failed save
            ' stays silent.
            Using fs As FileStream = New FileStream(EinstellungsDatei, FileMode.Create, FileAccess.Write)
                Serialize(fs, Einstellungen)
            End Using
        Catch
        End Try
    End Sub
    Public Structure TermineStruct
        Public InterneID As String
        Public VerknuepfteID As String
        Public TerminDatum As Date
        Public Tag As Integer
        Public Monat As Integer
        Public Jahr As Integer
        Public StartTagUndZeit As Date
        Public EndTag As Date
        Public Endzeit As Date
        Public KurzText As String
        Public LangText_memo As String
        Public erledigt As Boolean
        Public FarbeINTEGER As Integer
        Public Kategorie As Integer
        Public Erstelltam As Date
        Public Geaendertam As Date
        Public Telefon As String
        Public Email As String
        Public Bearbeiter As String
        Public Verweis As String
        Public Wiederholen As String
        Public WiederholenBis As Date
    End Structure
    Public Sub Serialize(ByVal strm As System.IO.Stream, ByVal obj As Object)
        Dim b As New BinaryFormatter()
        b.Serialize(strm, obj)
    End Sub

    Public Function Deserialize(Of T)(ByVal strm As System.IO.Stream) As T
        Dim b As New BinaryFormatter()
        ' The settings file may lie in a shared data folder, so it may name only the types that
        ' SchreibeEinstellungen writes.
        b.Binder = New EinstellungenBinder()
        ' A stream holding another root type makes CType throw. LadeEinstellungen catches this and
        ' any binder refusal.
        Return CType(b.Deserialize(strm), T)
    End Function

    ''' <summary>Resolves Settingsstruct, its array and Color; any other type name is refused.</summary>
    Private Class EinstellungenBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Matches on the full type name only and ignores the assembly name. Any unlisted type
        ''' throws and aborts the whole deserialization.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each Typ As Type In {GetType(Settingsstruct), GetType(Settingsstruct()), GetType(Color)}
                If Typ.FullName = typeName Then Return Typ
            Next
            Throw New System.Runtime.Serialization.SerializationException("Unerwarteter Typ in den Einstellungen: " & typeName)
        End Function
    End Class
    Public Sub Warte(ByVal Sekunden As Double)
        ' OLE automation dates count in days, so seconds are divided by 86400, for example 1.5 s
        ' becomes about 0.0000174 days.
        Dim dblDauer As Double = Sekunden / 86400
        Dim aktZeit As Double
        aktZeit = Now.ToOADate
        ' The thread stays busy until the time has passed, but DoEvents keeps processing window
        ' messages meanwhile.
        Do While Now.ToOADate < (aktZeit + dblDauer)
            Application.DoEvents()
        Loop
    End Sub
    Public Function STZENTF(ByVal tempstring As String) As String
        ' Doubles single quotes as in SQL string literals, for example O'Neil becomes O''Neil.
        STZENTF = Replace(tempstring, "'", "''")
    End Function

    Public Function GetHelligkeit(ByVal Farbe As Color) As Integer
        ' CInt widens the bytes before adding, because three Byte values of up to 255 would
        ' overflow a Byte sum. The Double quotient is rounded on assignment, for example (255,
        ' 128, 0) gives 383 / 3 = 127.67, stored as 128.
        Dim rgbWert As Integer = (CInt(Farbe.R) + CInt(Farbe.G) + CInt(Farbe.B)) / 3
        Return rgbWert
    End Function

    Public Function HDDSN() As String
        ' Mono has no SID for the user (User throws there); its Token is the user's numeric ID.
        Dim WindowsIDD As String = If(Environment.OSVersion.Platform = PlatformID.Unix, WindowsIdentity.GetCurrent().Token.ToString, WindowsIdentity.GetCurrent().User.Value)
        ' Removes dashes, spaces and every 0 and 1, then left-pads with ten zeros and keeps the
        ' last ten characters. For example, "S-1-5-21-100-2001" becomes "S1521121", then "S522",
        ' and finally "000000S522".
        WindowsIDD = Replace(WindowsIDD, "-", "")
        WindowsIDD = Replace(WindowsIDD, " ", "")
        WindowsIDD = Replace(WindowsIDD, "0", "")
        WindowsIDD = "0000000000" & Replace(WindowsIDD, "1", "")

        HDDSN = Right(WindowsIDD, 10)
    End Function

End Module
Public Class Win32Api
    ''' <summary>
    ''' Auto picks the ANSI or Unicode export to match the platform's string handling.
    ''' </summary>
    Public Declare Auto Function FindWindow Lib "user32.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' Declared as a Sub, so the native success result is discarded.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetForegroundWindow")>
    Public Shared Sub SetForegroundWindow(ByVal hWnd As IntPtr)
    End Sub

    <DllImport("user32.dll", EntryPoint:="ShowWindow")>
    Public Shared Sub ShowWindow(ByVal hwnd As IntPtr, ByVal nCmdShow As Integer)
    End Sub
End Class
