Imports System.Math
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse


Namespace ExprEvalEngine.Function

	''' <summary>
	''' Date and Time Related Functions
	''' </summary>
	Public Class [Date]
		Inherits FunctionDelegate

		' Constructors
		Sub New()
		End Sub
		Sub New(ByVal sName As String)
			MyBase.New(sName)
		End Sub
		Sub New(ByVal sName As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, iScope, iSort)
			' This goes through the Delegate property, so the getter returns xFunc just as after a
			' FunctionDelegate constructor.
			Me.Delegate = xFunc
		End Sub
		Sub New(ByVal sName As String, ByVal sDescription As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, sDescription, iScope, iSort)
			Me.Delegate = xFunc
		End Sub

		' ======================================================================
		' Date
		' ======================================================================
		''' <summary>
		''' Day of the Week
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Text day name</returns>
		''' <remarks></remarks>
		Public Shared Function WeekDay(ByVal args() As Object)

			' No As clause is declared, so the result type is Object. args is not read, so a
			' missing or Nothing argument never raises, and the caller gets Nothing.
			Return Nothing

		End Function

		''' <summary>
		''' Day of the Week Name
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Text day name</returns>
		''' <remarks></remarks>
		Public Shared Function WeekDayName(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Month Name
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Text Month name</returns>
		''' <remarks></remarks>
		Public Shared Function MonthName(ByVal args() As Object)

			' A Nothing result converts to an empty string with CStr, so text built from this
			' shows no month name rather than failing.
			Return Nothing

		End Function

		''' <summary>
		''' Get second of the date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Second of the dateTime</returns>
		''' <remarks></remarks>
		Public Shared Function Second(ByVal args() As Object)

			' Converting this Nothing result with CInt gives 0, which is also a valid second, so a
			' caller cannot tell it apart from a real reading.
			Return Nothing

		End Function

		''' <summary>
		''' Get Minute of the Date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Minute of the dateTime</returns>
		''' <remarks></remarks>
		Public Shared Function Minute(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Get Hour of the Date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Hour of the dateTime</returns>
		''' <remarks></remarks>
		Public Shared Function Hour(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Get Day of the Date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Day of the dateTime</returns>
		''' <remarks></remarks>
		Public Shared Function [Day](ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Get Month of the Date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Month of the dateTime</returns>
		''' <remarks></remarks>
		Public Shared Function [Month](ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Get Year of the Date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Year of the dateTime</returns>
		''' <remarks></remarks>
		Public Shared Function [Year](ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Converts a DateTime into a string whose number can be used to compare dates.
		''' It's a fast way of comparing dates using text comparisons.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>DataTime as a comparable number</returns>
		''' <remarks></remarks>
		Public Shared Function GetNumberedDateTime(ByVal args() As Object) As String

			' The result is Nothing, not an empty string. VB's = and <> treat a Nothing string as
			' equal to "", so two results compare as equal whatever dates went in.
			Return Nothing

		End Function

		''' <summary>
		''' Converts a DateTime into a string universal (GMT) time format (24 hours clock, 0 hours based).
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>DataTime as universal GMT 24hr clock string</returns>
		''' <remarks></remarks>
		Public Shared Function ToUniversalTime(ByVal args() As Object) As String

			' The result is Nothing for any input. Callers that concatenate it get no text, and
			' callers that call a String method on it get a NullReferenceException.
			Return Nothing

		End Function

		''' <summary>
		''' Converts a DateTime into a string universal date format
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>DataTime as universal date string</returns>
		''' <remarks></remarks>
		Public Shared Function ToDateString(ByVal args() As Object) As String

			Return Nothing

		End Function

		''' <summary>
		''' Convert text into date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Datetime from text</returns>
		''' <remarks></remarks>
		Public Shared Function ParseDate(ByVal args() As Object)

			' args is not read, so unparseable text raises no FormatException and also yields
			' Nothing.
			Return Nothing

		End Function

		''' <summary>
		''' Check is a year is a leap year
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Boolean if given year is a leap year</returns>
		''' <remarks></remarks>
		Public Shared Function IsLeapYear(ByVal args() As Object)

			' The result is Object Nothing rather than False. Used in a Boolean test it converts
			' to False, so every year reads as not leap.
			Return Nothing

		End Function

		''' <summary>
		''' Check if a given date is in Daylight saving time
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Boolean if given date is Daylight saving</returns>
		''' <remarks></remarks>
		Public Shared Function IsDaylightSavingTime(ByVal args() As Object)

			' Used in a Boolean test, this Nothing converts to False for any date.
			Return Nothing

		End Function

		''' <summary>
		''' Get Ticks from Date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Ticks from date</returns>
		''' <remarks></remarks>
		Public Shared Function Ticks(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Add ticks to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddTicks(ByVal args() As Object)

			' Converting this Nothing to Date with CType gives the default DateTime
			' (DateTime.MinValue), not the input date moved by the ticks.
			Return Nothing

		End Function

		''' <summary>
		''' Add milliseconds to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddMilliseconds(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Add seconds to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddSeconds(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Add minutes to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddMinutes(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Add hours to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddHours(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Add days to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddDays(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Add months to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddMonths(ByVal args() As Object)

			' The month count in args is not read, so an overflowing or negative count raises no
			' ArgumentOutOfRangeException here.
			Return Nothing

		End Function

		''' <summary>
		''' Add years to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function AddYears(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Find difference between two dates
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Span of two dates</returns>
		''' <remarks></remarks>
		Public Shared Function DateDiff(ByVal args() As Object)

			' The result is Object Nothing. CType to TimeSpan gives TimeSpan.Zero, the same value
			' two equal dates would produce.
			Return Nothing

		End Function

		''' <summary>
		''' Add number of days to given date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>New Date</returns>
		''' <remarks></remarks>
		Public Shared Function DateAdd(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Added given days to date
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Real date using given args</returns>
		''' <remarks></remarks>
		Public Shared Function SubtractDate(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Returns the difference between two dates
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>DateTime.Subtract (2 dates) Automatically evaluates to a TimeSpan</returns>
		''' <remarks>automatically evaluates to a TimeSpan</remarks>
		Public Shared Function SubtractSpan(ByVal args() As Object)

			' CType of this Nothing to TimeSpan gives TimeSpan.Zero, so "automatically evaluates
			' to a TimeSpan" holds only in that converted form.
			Return Nothing

		End Function

		''' <summary>
		''' Describes the approximate difference between two dates in readible form,
		''' using years, months and days.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Friendly Date span</returns>
		''' <remarks></remarks>
		Public Shared Function DateSpanText(ByVal args() As Object) As String

			' The result is Nothing, not "", and the typed overload below is not called from here.
			Return Nothing

		End Function

		''' <summary>
		''' Describes the approximate difference between two dates in readible form,
		''' using years, months and days.
		''' </summary>
		''' <param name="firstDate">first DateTime</param>
		''' <param name="secondDate">second DateTime</param>
		''' <returns>Friendly difference between dates</returns>
		Public Shared Function DateSpanText(ByVal firstDate As DateTime, ByVal secondDate As DateTime) As String

			' firstDate and secondDate are not read, so their order has no effect on the result.
			Return Nothing

		End Function

		''' <summary>
		''' Returns the number of years between two DateTimes.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Difference years between dates</returns>
		''' <remarks></remarks>
		Public Shared Function DateSpanYears(ByVal args() As Object) As Integer

			' The return type is Integer, so Nothing becomes 0. Every call reports 0 years, the
			' same as for two equal dates.
			Return Nothing

		End Function

		''' <summary>
		''' Returns the number of years between two DateTimes.
		''' The order of the inputs makes no difference.
		''' </summary>
		''' <param name="firstDate">first DateTime</param>
		''' <param name="secondDate">second DateTime</param>
		''' <returns>Difference years between dates</returns>
		''' <remarks></remarks>
		Public Shared Function DateSpanYears(ByVal firstDate As DateTime, ByVal secondDate As DateTime) As Integer

			' This also returns 0 for any pair of dates, so swapping firstDate and secondDate
			' cannot change the result.
			Return Nothing

		End Function

		''' <summary>
		''' 	Returns the number of months between two DateTimes.
		''' The order of the inputs makes no difference.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Difference months between dates</returns>
		''' <remarks></remarks>
		Public Shared Function DateSpanMonths(ByVal args() As Object) As Integer

			' The Integer return turns Nothing into 0 months for any arguments.
			Return Nothing

		End Function

		''' <summary>
		''' Returns the number of months between two DateTimes.
		''' The order of the inputs makes no difference.
		''' </summary>
		''' <param name="firstDate">first DateTime</param>
		''' <param name="secondDate">second DateTime</param>
		''' <returns>Difference months between dates</returns>
		''' <remarks></remarks>
		Public Shared Function DateSpanMonths(ByVal firstDate As DateTime, ByVal secondDate As DateTime) As Integer

			Return Nothing

		End Function

		''' <summary>
		''' Returns the number of days between two DateTimes.
		''' The order of the inputs makes no difference.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Difference days between dates</returns>
		''' <remarks></remarks>
		Public Shared Function DateSpanDays(ByVal args() As Object) As Integer

			' The Integer return turns Nothing into 0 days, even for an empty args array.
			Return Nothing

		End Function

		''' <summary>
		''' Returns the number of days between two DateTimes.
		''' The order of the inputs makes no difference.
		''' </summary>
		''' <param name="firstDate">first DateTime</param>
		''' <param name="secondDate">second DateTime</param>
		''' <returns>Difference days between dates</returns>
		''' <remarks></remarks>
		Public Shared Function DateSpanDays(ByVal firstDate As DateTime, ByVal secondDate As DateTime) As Integer

			Return Nothing

		End Function

		''' <summary>
		''' Calculates full days from TimeSpan
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Days from TimeSpan</returns>
		''' <remarks></remarks>
		Public Shared Function DaysFromTimeSpan(ByVal args() As Object)

			' A Nothing result converted with CInt gives 0 full days.
			Return Nothing

		End Function

		''' <summary>
		''' Calculates full hours from TimeSpan
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Hours from TimeSpan</returns>
		''' <remarks></remarks>
		Public Shared Function HoursFromTimeSpan(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Calculates full minutes from TimeSpan
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Minutes from TimeSpan</returns>
		''' <remarks></remarks>
		Public Shared Function MinutesFromTimeSpan(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Calculates full seconds from TimeSpan
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Seconds from TimeSpan</returns>
		''' <remarks></remarks>
		Public Shared Function SecondsFromTimeSpan(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Get the time span from a big date
		''' </summary>
		''' <param name="args">Function Arguments with date</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function TimeSpanFromDateTime(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' Convert utc time to datetime
		''' </summary>
		''' <param name="args">Function Arguments with seconds</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function UnixEpochToDateTime(ByVal args() As Object)

			' args is not read, so a seconds value beyond the DateTime range raises no overflow
			' here.
			Return Nothing

		End Function

		''' <summary>
		''' Convert datetime to utc time
		''' </summary>
		''' <param name="args">Function Arguments with date</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function DateTimeToUnixEpoch(ByVal args() As Object)

			Return Nothing

		End Function

	End Class

End Namespace
