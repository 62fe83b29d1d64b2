' Supplies date and time functions to expressions, each taking the evaluator's argument array.
' Most check the argument count first and throw a plain Exception on a mismatch. They then convert
' the first argument with CDate or DateTime.Parse, which follow the current culture, or with
' ParseExact and the invariant short-date pattern, which accepts only month/day/year text. Results
' come back as numbers, booleans, TimeSpans or culture-formatted text. The span functions come in
' pairs: the array form converts its arguments and calls the DateTime overload, which does the
' arithmetic.
Imports System.Globalization

Namespace [Function]
Public Class [Date]
    Inherits FunctionDelegate
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub
    Public Sub New(ByVal name As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, delegate_, min_args, max_args)
    End Sub
    Public Sub New(ByVal name As String, ByVal description As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, description, delegate_, min_args, max_args)
    End Sub

    Public Shared Function WeekDay(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [WeekDay]")
        ' DayOfWeek counts from Sunday as 0 to Saturday as 6, so a Wednesday gives 3.
        Return CInt(CDate(args(0)).DayOfWeek)
    End Function

    Public Shared Function WeekDayName(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [WeekDayName]")
        ' The enum name is returned, so the day is in English whatever the current culture, unlike
        ' MonthName.
        Return CDate(args(0)).DayOfWeek.ToString()
    End Function

    Public Shared Function MonthName(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [MonthName]")
        ' A month number (1 to 12) gives its name; a date gives its month's name. "MMMM" uses the
        ' current culture, so the month name follows the thread's language.
        If Not TypeOf args(0) Is Date AndAlso IsNumeric(args(0)) Then Return DateTimeFormatInfo.CurrentInfo.GetMonthName(CInt(args(0)))
        Return (CDate(args(0)).ToString("MMMM"))
    End Function

    Public Shared Function Second(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [Second]")
        ' Second, Minute, Hour, Day, Month and Year each return their component as a Double, not
        ' an Integer.
        Return CDbl((CDate(args(0)).Second))
    End Function


    Public Shared Function Minute(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [Minute]")
        Return CDbl((CDate(args(0)).Minute))
    End Function


    Public Shared Function Hour(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [Hour]")
        Return CDbl((CDate(args(0)).Hour))
    End Function

    Public Shared Function Day(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [Day]")
        Return CDbl((CDate(args(0)).Day))
    End Function

    Public Shared Function Month(ByVal args() As Object) As Object

        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [Month]")

        Return CDbl(CDate(args(0)).Month)
    End Function

    Public Shared Function Year(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [Year]")

        Return CDbl(CDate(args(0)).Year)
    End Function

    Public Shared Function GetNumberedDateTime(ByVal args() As Object) As String
        ' Only exactly seven arguments are accepted: year, month, day, hour, minute, second and
        ' millisecond, in that order.
        Select Case args.Length
            Case 7
                Dim year As Integer = CInt(args(0))
                Dim month As Integer = CInt(args(1))
                Dim day As Integer = CInt(args(2))
                Dim hour As Integer = CInt(args(3))
                Dim minute As Integer = CInt(args(4))
                Dim second As Integer = CInt(args(5))
                Dim milliSecond As Integer = CInt(args(6))
                ' The Date constructor throws ArgumentOutOfRangeException on out-of-range parts
                ' such as month 13 or millisecond 1000, and CStr formats the result with the
                ' current culture.
                Return CStr(
                    New Date(year, month, day, hour, minute, second, milliSecond)
                )
            Case Else
                Throw New Exception("GetNumberedDateTime")
        End Select
    End Function

    Public Shared Function ToUniversalTime(ByVal args() As Object) As String
        ' A Date of unspecified kind, as CDate returns, is treated as local time, so the result
        ' shifts by the local UTC offset.
        Return CDate(args(0)).ToUniversalTime().ToString()
    End Function

    Public Shared Function ToDateString(ByVal args() As Object) As String
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [ToDateString]")
        Return CDate(args(0)).ToShortDateString()
    End Function

    Public Shared Function ParseDate(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [ParseDate]")
        ' The invariant "d" pattern is MM/dd/yyyy. The text must match it exactly, with no time
        ' part, or FormatException is thrown.
        Return DateTime.ParseExact(args(0), "d", CultureInfo.InvariantCulture)
    End Function

    Public Shared Function IsLeapYear(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [IsLeapYear]")
        ' The text is parsed as a full date only to take its year.
        Return DateTime.IsLeapYear(DateTime.ParseExact(args(0), "d", CultureInfo.InvariantCulture).Year)
    End Function

    Public Shared Function IsDaylightSavingTime(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [IsDaylightSavingTime]")
        ' The parsed value is midnight with unspecified kind, checked against the local time
        ' zone's rules.
        Return DateTime.ParseExact(args(0), "d", CultureInfo.InvariantCulture).IsDaylightSavingTime()
    End Function

    Public Shared Function Ticks(ByVal args() As Object) As Object
        If args.Length <> 1 Then _
            Throw New Exception("Bad input to [Ticks]")
        ' Ticks are 100-nanosecond units counted from the start of DateTime's range.
        Return DateTime.ParseExact(args(0), "d", CultureInfo.InvariantCulture).Ticks
    End Function

    Public Shared Function AddTicks(ByVal args() As Object) As Object
        If args.Length <> 2 Then _
            Throw New Exception("Bad input to [AddTicks]")
        Dim date_ As DateTime = DateTime.ParseExact(args(0), "d", CultureInfo.InvariantCulture)
        ' args(1) is converted to Long for AddTicks, where 10,000,000 ticks make one second; the
        ' result is current-culture text.
        Return date_.AddTicks(args(1)).ToString()
    End Function

    Public Shared Function AddMilliseconds(ByVal args() As Object) As Object
        If args.Length <> 2 Then
            Throw New Exception("Bad input to [AddMilliseconds]")
        End If
        Dim date_ As DateTime = DateTime.ParseExact(args(0), "d", CultureInfo.InvariantCulture)
        ' The count is taken as a Double, so fractional milliseconds can be passed; the result is
        ' current-culture text.
        Dim ms As Double = args(1)
        Return date_.AddMilliseconds(ms).ToString()
    End Function

    Public Shared Function AddSeconds(ByVal args() As Object) As Object
        Select Case args.Length
            Case 1
            Case 2
                ' The two-argument form parses args(0) with the invariant short-date pattern and
                ' adds args(1) seconds, which may be fractional or negative.
                Dim date_ As Date = DateTime.ParseExact(args(0), "d", CultureInfo.InvariantCulture)
                Return date_.AddSeconds(CDbl(args(1))).ToString()
            Case Else
                Throw New Exception("Bad input to [AddSeconds]")
        End Select
    End Function

    Public Shared Function AddMinutes(ByVal args() As Object) As Object
        Select Case args.Length
            Case 1
            Case 2
            Case Else
                Throw New Exception("Bad input to [AddMinutes]")
        End Select
    End Function

    Public Shared Function AddHours(ByVal args() As Object) As Object
        Select Case args.Length
            Case 1
            Case 2
            Case Else
                Throw New Exception("Bad input to [AddHours]")
        End Select
    End Function

    Public Shared Function AddDays(ByVal args() As Object) As Object
        Select Case args.Length
            Case 1
            Case 2
            Case Else
                Throw New Exception("Bad input to [AddDays]")
        End Select
    End Function

    Public Shared Function AddMonths(ByVal args() As Object) As Object
        Select Case args.Length
            Case 1
            Case 2
            Case Else
                Throw New Exception("Bad input to [AddMonths]")
        End Select
    End Function

    Public Shared Function AddYears(ByVal args() As Object) As Object
        Select Case args.Length
            Case 1
            Case 2
            Case Else
                Throw New Exception("Bad input to [AddYears]")
        End Select
    End Function

    ' ------------------------------------------------------------- >>
    ' TimeSpan
    ' ------------------------------------------------------------- >>

    Public Shared Function DateDiff(ByVal args() As Object) As Object
        ' Parse follows the current culture. The first date minus the second gives a TimeSpan,
        ' negative when the first is earlier.
        Return [DateTime].Parse(args(0)) - DateTime.Parse(args(1))
    End Function

    Public Shared Function DateAdd(ByVal args() As Object) As Object
        If args.Length <> 2 Then _
            Throw New Exception("Bad input to [DateAdd]")
        ' args(1) must hold a TimeSpan for Add, and the sum comes back as a Date.
        Return DateTime.Parse(args(0)).Add(args(1))
    End Function

    Public Shared Function SubtractDate(ByVal args() As Object) As Object
        If args.Length <> 2 Then _
            Throw New Exception("Bad input to [SubtractDate]")
        ' DateTime.Subtract taking a Date gives a TimeSpan, and taking a TimeSpan gives a Date, so
        ' the result's type depends on which overload args(1) is used with.
        Return DateTime.Parse(args(0)).Subtract(args(1))
    End Function

    Public Shared Function SubtractSpan(ByVal args() As Object) As Object
        If args.Length <> 2 Then _
            Throw New Exception("Bad input to [SubtractSpan]")
        ' This is the same call as SubtractDate.
        Return DateTime.Parse(args(0)).Subtract(args(1))

    End Function

    Public Shared Function DateSpanText(ByVal args() As Object) As String
        If args.Length <> 2 Then _
            Throw New Exception("Bad input to [DateSpanText]")
        ' CType needs arguments that already hold dates or date text; the start date comes first
        ' and the end date second.
        Return DateSpanText(CType(args(0), Date), CType(args(1), Date))
    End Function

    Public Shared Function DateSpanText(ByVal dtStart As DateTime, ByVal dtEnd As DateTime) As String
        ' A start later than the end gives a negative span, and so negative parts.
        Dim tsSpan As TimeSpan = (dtEnd - dtStart)
        ' Each part is the remainder after the larger units: 1.5 days plus 90 seconds gives 1
        ' day(s), 12 hour(s), 1 minutes(s), 30 second(s).
        Return (CStr(tsSpan.Days) & " day(s), " & CStr(tsSpan.Hours) & " hour(s), " & CStr(tsSpan.Minutes) & " minutes(s), " & CStr(tsSpan.Seconds) & " second(s).")
    End Function

    Public Shared Function DateSpanYears(ByVal args() As Object) As Integer
        If args.Length <> 2 Then _
            Throw New Exception("Bad input to [DateSpanYears]")
        Return DateSpanYears(CType(args(0), Date), CType(args(1), Date))
    End Function

    Public Shared Function DateSpanYears(ByVal dtStart As DateTime, ByVal dtEnd As DateTime) As Integer
        ' A year is taken as 365 days, and CInt rounds halves to even. So 730 days gives 2, 547.5
        ' days gives 1.5 which rounds to 2, and 182.5 days gives 0.5 which rounds to 0.
        Return CInt((dtEnd - dtStart).TotalDays / 365)
    End Function

    Public Shared Function DateSpanMonths(ByVal args() As Object) As Integer
        Dim date1 As Date = CDate(args(0))
        Dim date2 As Date = CDate(args(1))
        Return DateSpanMonths(date1, date2)
    End Function

    Public Shared Function DateSpanMonths(ByVal dtStart As DateTime, ByVal dtEnd As DateTime) As Integer
        ' A month is taken as 30 days, with the same halves-to-even rounding: 45 days gives 1.5,
        ' which rounds to 2, and 75 days gives 2.5, which also rounds to 2.
        Return CInt((dtEnd - dtStart).TotalDays / 30)
    End Function

    Public Shared Function DateSpanDays(ByVal args() As Object) As Integer
        Select Case args.Length
            Case 2
                Dim date1 As Date = CDate(args(0))
                Dim date2 As Date = CDate(args(1))
                Return DateSpanDays(date1, date2)
            Case Else
                Throw New Exception("DateSpanDays: Bad input")
        End Select
    End Function

    Public Shared Function DateSpanDays(ByVal dtStart As DateTime, ByVal dtEnd As DateTime) As Integer
        ' Partial days are rounded, not truncated: 1.4 days gives 1, 1.5 gives 2, and 2.5 gives 2.
        Return CInt((dtEnd - dtStart).TotalDays)
    End Function

    Public Shared Function DaysFromTimeSpan(ByVal args() As Object) As Object
        ' DirectCast accepts only a boxed TimeSpan, not text, and throws InvalidCastException
        ' otherwise. Days is the whole-day part, while the next three functions return the 0-23
        ' hour, 0-59 minute and 0-59 second parts, all as text.
        Return CStr(DirectCast(args(0), TimeSpan).Days)
    End Function

    Public Shared Function HoursFromTimeSpan(ByVal args() As Object) As Object
        Return CStr(DirectCast(args(0), TimeSpan).Hours)
    End Function

    Public Shared Function MinutesFromTimeSpan(ByVal args() As Object) As Object
        Return CStr(DirectCast(args(0), TimeSpan).Minutes)
    End Function

    Public Shared Function SecondsFromTimeSpan(ByVal args() As Object) As Object
        Return CStr(DirectCast(args(0), TimeSpan).Seconds)
    End Function

    Public Shared Function TimeSpanFromDateTime(ByVal args() As Object) As Object
        ' args(0) must be a boxed DateTime. Its time since midnight is returned as text such as
        ' 13:45:30, with a fraction only when one is present.
        Return DirectCast(args(0), DateTime).TimeOfDay.ToString()
    End Function

    Public Shared Function UnixEpochToDateTime(ByVal args() As Object) As Object
        Dim seconds As Double = CDbl(args(0))
        ' The epoch Date has unspecified kind, so no time zone is applied: 86400 gives midnight
        ' one day after the epoch, and fractional seconds are kept.
        Return New Date(1970, 1, 1).AddSeconds(seconds)
    End Function

    Public Shared Function DateTimeToUnixEpoch(ByVal args() As Object) As Object
        Dim date_ As Date = CDate(args(0))
        ' This is the inverse of UnixEpochToDateTime: seconds since the epoch as a Double, taking
        ' the Date's clock time as it stands rather than converting it to UTC.
        Return (date_ - New Date(1970, 1, 1)).TotalSeconds
    End Function
End Class
End Namespace
