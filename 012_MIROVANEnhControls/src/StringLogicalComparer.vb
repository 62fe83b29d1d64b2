Option Explicit On
Option Strict On

Imports System.Collections
Imports System.ComponentModel

''' <summary>
''' Provides a method for comparing strings and their contents.
''' </summary>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Partial Public NotInheritable Class StringLogicalComparer
    Implements IComparer

#Region " Singleton Implementation "

    Private Shared instance As StringLogicalComparer

    ''' <summary>
    ''' Ensures the shared instance is created.
    ''' </summary>
    Shared Sub New()
        ' The licence check runs once, in the shared constructor. A failure surfaces as a
        ' TypeInitializationException on first use of the type and not in any caller.
        LicenseManager.Validate(GetType(StringLogicalComparer))
        ' The only instance is built here. The private constructor keeps callers on Default.
        instance = New StringLogicalComparer()
    End Sub

    ''' <summary>
    ''' Provides a means to obtain the shared instance of the 
    ''' enhanced string logical comparer.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As IComparer

        Get
            ' It is typed as IComparer so it can go straight to Array.Sort or ArrayList.Sort.
            Return instance

        End Get

    End Property

    ''' <summary>
    ''' Constructor.
    ''' Not exposed so "Default" property can be used.
    ''' </summary>
    Private Sub New()

    End Sub

#End Region

#Region " IComparer Implementation "

    ''' <summary>
    ''' Compare x and y as strings. Specify numbers to be compared numerically
    ''' ("10" > "5"), and dates to be compared by date ("Tue, 1 Jan 2008" > "2 Jan
    ''' 2008")
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        ' Compare and CompareStrings both route to CompareValues, so the instance and shared paths
        ' always order items the same way.
        Return CompareValues(x, y)

    End Function

    ''' <summary>
    ''' Compares two strings or their translated types from internal types
    ''' used for sorting or making comparisons between strings.
    ''' </summary>
    Public Shared Function CompareStrings(ByVal x As String, ByVal y As String) As Integer

        Return StringLogicalComparer.CompareValues(x, y)

    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Compares x and y as strings: where both have a run of digits they are compared by the
    ''' number's value ("File9" before "File10", "007" equal to "7"), other characters one by one
    ''' by their code; when one string runs out, the one with more left is the greater.
    ''' </summary>
    Private Shared Function CompareValues(ByVal x As Object, ByVal y As Object) As Integer
        If x Is Nothing Then Return If(y Is Nothing, 0, -1)
        If y Is Nothing Then Return 1
        Dim xText As String = x.ToString()
        Dim yText As String = y.ToString()
        Dim x1 As Integer = 0
        Dim y1 As Integer = 0

        While x1 < xText.Length AndAlso y1 < yText.Length
            If Char.IsDigit(xText(x1)) AndAlso Char.IsDigit(yText(y1)) Then
                Dim length1 As Integer = 0
                Dim length2 As Integer = 0
                Dim result As Integer = CompareNumbers(xText, x1, length1, yText, y1, length2)
                If result <> 0 Then
                    Return result
                End If
                x1 += length1
                y1 += length2
            Else
                If xText(x1) <> yText(y1) Then
                    Return AscW(xText(x1)) - AscW(yText(y1))
                End If
                x1 += 1
                y1 += 1
            End If
        End While

        Return (xText.Length - x1) - (yText.Length - y1)
    End Function

    ''' <summary>
    ''' Reads the digit runs starting at index1 and index2, returns their lengths, and compares
    ''' them by value: leading zeroes count for nothing, then the longer number is the greater.
    ''' </summary>
    Private Shared Function CompareNumbers(ByVal value1 As String, ByVal index1 As Integer, ByRef length1 As Integer, _
                                           ByVal value2 As String, ByVal index2 As Integer, ByRef length2 As Integer) As Integer
        length1 = 0
        While index1 + length1 < value1.Length AndAlso Char.IsDigit(value1(index1 + length1))
            length1 += 1
        End While
        length2 = 0
        While index2 + length2 < value2.Length AndAlso Char.IsDigit(value2(index2 + length2))
            length2 += 1
        End While

        Dim number1 As String = value1.Substring(index1, length1).TrimStart("0"c)
        Dim number2 As String = value2.Substring(index2, length2).TrimStart("0"c)
        If number1.Length <> number2.Length Then
            Return number1.Length - number2.Length
        End If
        Return String.CompareOrdinal(number1, number2)
    End Function

    ''' <summary>
    ''' Obtains a next sub value (either number or text) from the string provided.
    ''' </summary>
    Private Shared Function NextSubValue(ByVal txt As Object, ByVal offset As Integer, ByRef len As Integer, _
                                         ByVal Right As Object, ByVal Rlen As Integer, ByRef Roffset As Integer) As Integer

    End Function

    ''' <summary>
    ''' Returns the next string value, even if it is a number.
    ''' </summary>
    Private Shared Sub NextStringValue(ByVal txt As Object, ByVal offset As Integer, ByVal len As Integer, _
                                       ByRef txtValue As Integer, ByRef lenUsed As Integer)

    End Sub

#End Region

End Class
