''' <summary>
''' Gives the name of a holiday or observance for a date by looking up a table of names, indexed by
''' day of the year, that is built for one year at a time. GetFeiertag rebuilds the table through
''' GetAlleFeiertag whenever it is asked about a different year. GetAlleFeiertag fills the table
''' with fixed dates, dates offset from Ostern's Easter Sunday, and Sundays found by the Get
''' helpers. All dates are parsed from "day.month.year" strings, so the current culture has to
''' accept that order. A day without an entry returns Nothing.
''' </summary>
Module Mdl_Feiertage

    ''' <summary>
    ''' Starts at 0, so the first call for any real year always builds the table.
    ''' </summary>
    Public Feiertageberechnetfuer As Integer
    ''' <summary>
    ''' Indices run from 0 to 366, which holds DayOfYear 366 in leap years; slot 0 is never written.
    ''' </summary>
    Public FeiertagA() As String = New String(366) {}

    Public Function GetFeiertag(tag As Integer, monat As Integer, jahr As Integer) As String
        ' The table is only rebuilt when the year changes.
        If jahr <> Feiertageberechnetfuer Then
            GetAlleFeiertag(jahr)
        End If
        ' An impossible date such as 31 February makes Date.Parse throw instead of returning
        ' Nothing.
        Return FeiertagA(Date.Parse(tag.ToString + "." + monat.ToString + "." + jahr.ToString).DayOfYear)
    End Function

    ''' <summary>
    ''' Gregorian Easter Sunday. For 2024: Z1 = 11, c1 = 21, s2 = 3, S1 = 1, mT = 19 and Tag = 25;
    ''' adding 6 gives 31 March.
    ''' </summary>
    Public Function Ostern(year As Integer) As DateTime
        Dim Tag As Integer
        Dim Monat As Integer
        Dim S1 As Integer
        Dim s2 As Integer
        Dim mT As Integer
        Dim m1 As Integer
        Dim Z1 As Integer = year Mod 19 + 1
        Dim c1 As Integer = year \ 100 + 1

        s2 = 3 * c1 \ 4 - 12
        S1 = (8 * c1 + 5) \ 25 - 5
        m1 = 5 * year \ 4 - s2 - 10

        mT = (11 * Z1 + 20 + S1 - s2) Mod 30

        ' VB's Mod keeps the sign of the dividend, so a negative sum gives a negative remainder,
        ' and adding 30 moves it back into 0 to 29.
        If mT < 0 Then
            mT += 30
        End If

        ' AndAlso binds tighter than OrElse, so this reads as (mT = 25 and Z1 > 11) or mT = 24.
        If mT = 25 AndAlso Z1 > 11 OrElse mT = 24 Then
            mT += 1
        End If
        ' Tag counts days from the end of February, so values above 31 fall in April; the check
        ' below moves values under 21 forward by 30.
        Tag = 44 - mT

        If Tag < 21 Then
            Tag += 30
        End If

        ' This always moves forward by 1 to 7 days: when (m1 + Tag) Mod 7 is 0, it adds a whole
        ' week, so the result is the Sunday after that day and never the day itself.
        Tag += (7 - (m1 + Tag) Mod 7)

        If Tag > 31 Then
            Monat = 4
            Tag -= 31
        Else
            Monat = 3
        End If

        Return New Date(year, Monat, Tag)
    End Function
    ''' <summary>
    ''' Each day holds one name and later writes win. On 1 May "Tag der Arbeit (D)" replaces
    ''' "Staatsfeiertag (Ö)", Pfingstsonntag replaces Muttertag when both fall on the same Sunday,
    ''' and Ostersonntag replaces Beginn der Sommerzeit, as in 2024.
    ''' </summary>
    Public Sub GetAlleFeiertag(JahrA As Integer)
        ' The year is recorded and the array replaced before filling, so no name from the previous
        ' year remains.
        Feiertageberechnetfuer = JahrA
        FeiertagA = New String(366) {}
        Dim EasterDay As Date = Ostern(JahrA)

        FeiertagA(GetMuttertag(JahrA).DayOfYear) = "Muttertag"

        FeiertagA(Date.Parse("01.01." & JahrA).DayOfYear) = "Neujahr"
        FeiertagA(Date.Parse("06.01." & JahrA).DayOfYear) = "Heiligen drei Könige"
        FeiertagA(Date.Parse("01.05." & JahrA).DayOfYear) = "Staatsfeiertag (Ö)"
        FeiertagA(Date.Parse("03.10." & JahrA).DayOfYear) = "Tag der Deutschen Einheit (D)"
        FeiertagA(Date.Parse("24.12." & JahrA).DayOfYear) = "Heiligabend"
        FeiertagA(Date.Parse("25.12." & JahrA).DayOfYear) = "1. Weihnachtstag"
        FeiertagA(Date.Parse("26.12." & JahrA).DayOfYear) = "2. Weihnachtstag"
        FeiertagA(Date.Parse("31.12." & JahrA).DayOfYear) = "Silvester"
        FeiertagA(Date.Parse("31.10." & JahrA).DayOfYear) = "Reformationstag"
        FeiertagA(Date.Parse("01.11." & JahrA).DayOfYear) = "Allerheiligen"
        FeiertagA(Date.Parse("15.08." & JahrA).DayOfYear) = "Maria Himmelfahrt"
        FeiertagA(Date.Parse("14.02." & JahrA).DayOfYear) = "Valentinstag"
        FeiertagA(Date.Parse("01.05." & JahrA).DayOfYear) = "Tag der Arbeit (D)"
        FeiertagA(Date.Parse("06.12." & JahrA).DayOfYear) = "Nikolaus"

        ' Both helpers step back from the month's last day, giving its last Sunday: 31 March 2024
        ' for summer time and 27 October 2024 for winter time.
        FeiertagA(GetBeginnSommerzeit(JahrA).DayOfYear) = "Beginn der Sommerzeit"
        FeiertagA(GetBeginnWinterzeit(JahrA).DayOfYear) = "Beginn der Winterzeit"

        FeiertagA(EasterDay.DayOfYear) = "Ostersonntag"
        FeiertagA(DateAdd("d", 1, EasterDay).DayOfYear) = "Ostermontag"
        FeiertagA(DateAdd("d", -2, EasterDay).DayOfYear) = "Karfreitag"
        FeiertagA(DateAdd("d", 49, EasterDay).DayOfYear) = "Pfingstsonntag"
        FeiertagA(DateAdd("d", 50, EasterDay).DayOfYear) = "Pfingstmontag"
        FeiertagA(DateAdd("d", 39, EasterDay).DayOfYear) = "Christi Himmelfahrt"
        FeiertagA(DateAdd("d", -46, EasterDay).DayOfYear) = "Aschermittwoch"
        FeiertagA(DateAdd("d", 60, EasterDay).DayOfYear) = "Fronleichnam"

        FeiertagA(Date.Parse("08.12." & JahrA).DayOfYear) = "Unbefleckte Empfängnis Mariens"

        FeiertagA(Date.Parse("2.11." & JahrA).DayOfYear) = "Allerseelen"
        FeiertagA(DateAdd("d", -1, EasterDay).DayOfYear) = "Karsamstag"
        FeiertagA(Date.Parse("26.10." & JahrA).DayOfYear) = "Nationalfeiertag (Ö)"
    End Sub

    Private Function GetBeginnSommerzeit(JahrA As Long) As Date

        Dim Datum As Date = Date.Parse("31.03." + JahrA.ToString)
        For i As Integer = 0 To 10
            ' Weekday with vbSunday returns 1 for Sunday, and any seven consecutive days contain
            ' one, so the loop returns by i = 6.
            If Weekday(Datum.AddDays(i * -1), vbSunday) = 1 Then
                Return Datum.AddDays(i * -1)
            End If
        Next
        Return Date.Parse("01.01.1900")


    End Function

    Private Function GetBeginnWinterzeit(JahrA As Long) As Date

        Dim Datum As Date = Date.Parse("31.10." + JahrA.ToString)
        For i As Integer = 0 To 10
            If Weekday(Datum.AddDays(i * -1), vbSunday) = 1 Then
                Return Datum.AddDays(i * -1)

            End If
        Next
        Return Date.Parse("01.01.1900")


    End Function

    ''' <summary>
    ''' Counts Sundays from 1 May and returns the second one: in 2024, 1 May is a Wednesday, so the
    ''' result is 12 May.
    ''' </summary>
    Private Function GetMuttertag(JahrA As Long) As Date
        Dim Anz As Integer

        Dim Datum As Date = Date.Parse("01.05." + JahrA.ToString)
        For i As Integer = 0 To 20
            If Weekday(Datum.AddDays(i), vbSunday) = 1 Then
                Anz += 1
                If Anz = 2 Then
                    Return Datum.AddDays(i)

                End If
            End If
        Next
        Return Date.Parse("01.01.1900")


    End Function
    ''' <summary>
    ''' Returns 24 December itself when it is a Sunday, otherwise the nearest Sunday before it.
    ''' </summary>
    Private Function GetViertenAdvent(JahrA As Integer) As Date

        Dim Datum As Date = Date.Parse("24.12." + JahrA.ToString)
        For i As Integer = 0 To 30
            If Weekday(Datum.AddDays(i * -1), vbSunday) = 1 Then
                Return Datum.AddDays(i * -1)
            End If
        Next
        Return Date.Parse("01.01.1900")


    End Function
End Module
