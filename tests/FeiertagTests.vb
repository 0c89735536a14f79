''' <summary>Job 3, the holidays of Mdl_Feiertage that the day cells show.</summary>
Public Class FeiertagTests

    ''' <summary>
    ''' These dates include one near the earliest possible Easter (23 March 2008) and one on the
    ''' latest possible day (25 April 2038).
    ''' </summary>
    <Theory>
    <InlineData(2024, 3, 31)>
    <InlineData(2025, 4, 20)>
    <InlineData(2008, 3, 23)>
    <InlineData(1981, 4, 19)>
    <InlineData(1954, 4, 18)>
    <InlineData(2038, 4, 25)>
    Sub Ostern_BekannteJahre(Jahr As Integer, Monat As Integer, Tag As Integer)
        Assert.Equal(New Date(Jahr, Monat, Tag), Ostern(Jahr))
    End Sub

    ''' <summary>
    ''' Easter 2026 falls on 5 April, so Karfreitag is -2 days, Aschermittwoch -46, Himmelfahrt +39,
    ''' Pfingstsonntag +49 and Fronleichnam +60. In 2008, 11 May is both Pfingstsonntag and the
    ''' second Sunday in May, and the expected name is Pfingstsonntag.
    ''' </summary>
    <Theory>
    <InlineData(1, 1, 2026, "Neujahr")>
    <InlineData(3, 10, 2026, "Tag der Deutschen Einheit (D)")>
    <InlineData(1, 5, 2026, "Tag der Arbeit (D)")>
    <InlineData(3, 4, 2026, "Karfreitag")>
    <InlineData(6, 4, 2026, "Ostermontag")>
    <InlineData(18, 2, 2026, "Aschermittwoch")>
    <InlineData(14, 5, 2026, "Christi Himmelfahrt")>
    <InlineData(24, 5, 2026, "Pfingstsonntag")>
    <InlineData(4, 6, 2026, "Fronleichnam")>
    <InlineData(29, 3, 2026, "Beginn der Sommerzeit")>
    <InlineData(25, 10, 2026, "Beginn der Winterzeit")>
    <InlineData(10, 5, 2026, "Muttertag")>
    <InlineData(11, 5, 2008, "Pfingstsonntag")>
    <InlineData(2, 1, 2026, Nothing)>
    Sub GetFeiertag_FesteUndBeweglicheTage(Tag As Integer, Monat As Integer, Jahr As Integer, Name As String)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Assert.Equal(Name, GetFeiertag(Tag, Monat, Jahr))
    End Sub
End Class
