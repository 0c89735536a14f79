' Stand-in for xdg-open, the desktop's handler for links (mail program, browser). It does their
' part here by recording each link it is handed as one line of ~/xdg-open.txt.
Module XdgOpen
    Sub Main(ByVal Argumente As String())
        IO.File.AppendAllText(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "xdg-open.txt"), Argumente(0) & vbLf)
    End Sub
End Module
