Option Compare Text
Option Strict Off
Option Explicit On
Imports MIROVAN
Imports VB = Microsoft.VisualBasic
'*******************************************************************************************
'*                   Function and TIME Manipulation routines                               *
'*******************************************************************************************
Namespace Global.InternetTime
''' <summary>
''' Friend limits these helpers to this assembly.
''' </summary>
Friend Class InternetTimeFunctions
    ''' <summary>
    ''' The Win32 result is a BOOL, where nonzero means success. A Declare with no Ansi, Unicode or
    ''' Auto modifier marshals lpszTime as ANSI text.
    ''' </summary>
    Private Declare Function InternetTimeToSystemTime Lib "wininet.dll" (ByVal lpszTime As String, ByRef pst As SYSTEMTIME, ByVal dwReserved As Integer) As Integer

    ' Returns a Time that corresponds to a given string representing 
    ' a time expressed in Internet gmt time format
    ' secondaryTime is the secondary time added to the gmt time
    Public Function GetInternetTime(Optional ByRef secondaryTime As Object = Nothing) As Date
        Return Nothing
    End Function
    ' Returns the offset in seconds between local time and Universal Coordinated Time (Greenwich mean time)
    Public Function GetUtcOffset() As Integer
        Return Nothing
    End Function
    ' Returns a Time that corresponds to a time in Greenwich mean time format in the 
    ' (ddd, dd mmm yyyy hh:mm:ss GMT) format
    ' dateValue is the date value to represent as a gmt time
    ' Then a timezone is attached to it (GMT in the end, of course)
    Public Function ToGmtTime(ByRef dateValue As Date) As Date
        Return Nothing
    End Function
    ' Returns a formatted date time string (ddd, dd mmm yyyy hh:mm:ss GMT), from a date string in the yyyy/mm/dd hh:mm:ss format.
    ' dateText = the date string to parse
    ' if the parsing fails the result returned is nothing
    Public Function ParseDateString(ByVal dateText As String) As Date
        Return Nothing
    End Function
    ''' <summary>
    ''' Field order and the 16-bit Short type must match the Win32 SYSTEMTIME layout of eight WORDs,
    ''' because this structure is passed ByRef to wininet. Reordering or widening a field shifts
    ''' every value after it.
    ''' </summary>
    Private Structure SYSTEMTIME
        Public wYear As Short
        Public wMonth As Short
        Public wDayOfWeek As Short
        Public wDay As Short
        Public wHour As Short
        Public wMinute As Short
        Public wSecond As Short
        Public wMilliseconds As Short
    End Structure
    Private Function ParseInternetTime(ByVal timeText As String) As Date

    End Function
    Private Function ParseGmtTime(ByRef timeText As String) As Date

    End Function

End Class
End Namespace
