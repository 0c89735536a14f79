' Stands in for the part of Mono 6.8's Process.Start with UseShellExecute that does not work: when
' the link is no program file, Mono finds xdg-open on PATH but leaves with the first attempt's
' error instead of starting it (see README). ShellStart starts a program in an application domain
' of its own, as mono would (its configuration and settings stay the same), after Lib.Harmony has
' added that step there: xdg-open from PATH is handed the link and waited for.
'     mono ShellStart.exe Programm.exe [Argumente]
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection

Public Class ShellStart
    Inherits MarshalByRefObject

    Shared Function Main(ByVal Argumente As String()) As Integer
        Dim Programm As String = Path.GetFullPath(Argumente(0))
        Dim Bereich As AppDomain = AppDomain.CreateDomain(Path.GetFileName(Programm), Nothing, New AppDomainSetup With {
            .ApplicationBase = Path.GetDirectoryName(Programm), .ConfigurationFile = Programm & ".config"})
        CType(Bereich.CreateInstanceFromAndUnwrap(GetType(ShellStart).Assembly.Location, GetType(ShellStart).FullName), ShellStart).Einrichten()
        Return Bereich.ExecuteAssembly(Programm, Argumente.Skip(1).ToArray())
    End Function

    ''' <summary>Adds the step to Process.Start in the application domain it runs in.</summary>
    Public Sub Einrichten()
        Dim Methode As MethodInfo = GetType(Process).GetMethod("StartWithShellExecuteEx", BindingFlags.Instance Or BindingFlags.NonPublic)
        Call New HarmonyLib.Harmony("ShellStart").Patch(Methode, finalizer:=New HarmonyLib.HarmonyMethod(GetType(ShellStart).GetMethod(NameOf(UrlHandler))))
    End Sub

    ''' <summary>
    ''' Runs after Mono's own attempt: if that did not find the link as a file, xdg-open gets it.
    ''' Process.Start then returns Nothing, as it does for a link that goes to a running program.
    ''' </summary>
    Public Shared Function UrlHandler(ByVal __exception As Exception, ByVal startInfo As ProcessStartInfo, ByRef __result As Boolean) As Exception
        Dim Fehler As Win32Exception = TryCast(__exception, Win32Exception)
        If Fehler Is Nothing OrElse Fehler.NativeErrorCode <> 2 Then Return __exception
        Dim Handler As String = Environment.GetEnvironmentVariable("PATH").Split(":"c).Select(Function(Ordner) Path.Combine(Ordner, "xdg-open")).FirstOrDefault(AddressOf File.Exists)
        If Handler Is Nothing Then Return __exception
        Using Aufruf As Process = Process.Start(New ProcessStartInfo(Handler, """" & startInfo.FileName & """") With {.UseShellExecute = False})
            Aufruf.WaitForExit()
            If Aufruf.ExitCode <> 0 Then Return __exception
        End Using
        __result = False
        Return Nothing
    End Function
End Class
