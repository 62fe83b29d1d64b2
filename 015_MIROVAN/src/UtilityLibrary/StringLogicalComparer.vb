#Region " Imports "

Imports System.Collections

#End Region

Namespace UtilityLibrary

    ''' <summary> 
    ''' Compares two strings logically. 
    ''' Compares two strings numerically if both impied strings have numeric values.
    ''' </summary> 
    Public NotInheritable Class StringLogicalComparer
        Implements IComparer

#Region " Private Members "

        ' This private member stores the default comparer.
        Private Shared _Default As StringLogicalComparer = New StringLogicalComparer()

#End Region

#Region " Constructors "

        Private Sub New()
        End Sub

#End Region

#Region " Public Properties "

        ''' <summary> 
        ''' Gets the Default String Logical Comparer. 
        ''' </summary> 
        Public Shared ReadOnly Property [Default]() As IComparer
            Get
                Return _Default
            End Get
        End Property

#End Region

#Region " IComparer "

        ''' <summary>   
        ''' Compares two Object Strings. 
        ''' </summary>
        ''' <param name="x"> The first Object string to compare. </param>
        ''' <param name="y"> The second Object string to compare. </param>
        ''' <returns> An 32 bits signed Integer denoting the Object comparisons Result. </returns>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return CompareStrings(Convert.ToString(x), Convert.ToString(y))
        End Function

#End Region

#Region " Public Methods "

        ''' <summary> 
        ''' Compares two strings numerically or Logically. 
        ''' Compares Numerically where both strings have digits at the same place; otherwise the characters are compared.
        ''' Sorting logic:
        ''' • 1 to 10 (numeric rather than character sorting)
        ''' • 1 &lt; 5 &lt; 10 (regardless of the strings as numbers)
        ''' </summary> 
        ''' <param name="str1"> The first string to compare. </param> 
        ''' <param name="str2"> The second string to compare. </param> 
        ''' <returns> A 32-bit Integer indicating the result of the comparison. </returns> 
        Public Shared Function CompareStrings(ByVal str1 As String, ByVal str2 As String) As Integer

            Dim pos1 As Integer = 0
            Dim pos2 As Integer = 0

            Dim end1 As Integer = str1.Length
            Dim end2 As Integer = str2.Length

            Dim result As Integer

            While True
                'we are at the end of one of the strings:
                If pos1 = end1 OrElse pos2 = end2 Then
                    Return (end1 - pos1).CompareTo(end2 - pos2)
                End If

                If Char.IsNumber(str1, pos1) AndAlso Char.IsNumber(str2, pos2) Then
                    'compare numbers:
                    result = CompareNumbers(str1, end1, pos1, str2, end2, pos2)
                Else
                    'compare character now:
                    result = str1(pos1).CompareTo(str2(pos2))
                    pos1 += 1
                    pos2 += 1
                End If

                If result <> 0 Then
                    Return result
                End If
            End While

        End Function

        ''' <summary> 
        ''' Compares two numbers into a string 
        ''' </summary> 
        ''' <param name="str1"> First string</param> 
        ''' <param name="end1"> End of the first string</param> 
        ''' <param name="pos1"> Start position, returns the position after the number</param> 
        ''' <param name="str2"> Second string</param> 
        ''' <param name="end2"> End of the second string</param> 
        ''' <param name="pos2"> Start position, returns the position after the number</param> 
        ''' <returns> 32-bit integer result</returns> 
        Private Shared Function CompareNumbers(ByVal str1 As Object, ByVal end1 As Integer, ByRef pos1 As Integer, _
                                               ByVal str2 As Object, ByVal end2 As Integer, ByRef pos2 As Integer) As Integer

            Dim start1 As Integer
            Dim numberEnd1 As Integer
            Dim start2 As Integer
            Dim numberEnd2 As Integer

            'find actual start and end of the numbers:
            FindNumberEnd(str1, pos1, end1, start1, numberEnd1)
            FindNumberEnd(str2, pos2, end2, start2, numberEnd2)

            'the number with more significant digits is the greater:
            Dim result As Integer = (numberEnd1 - start1).CompareTo(numberEnd2 - start2)

            If result = 0 Then
                'first digit that's different
                result = String.CompareOrdinal(CStr(str1), start1, CStr(str2), start2, numberEnd1 - start1)
            End If

            pos1 = numberEnd1
            pos2 = numberEnd2

            Return result

        End Function

        ''' <summary> 
        ''' Find the end of the number 
        ''' </summary> 
        ''' <param name="str"> The string</param> 
        ''' <param name="start"> Start position</param> 
        ''' <param name="end"> End of the string</param> 
        ''' <param name="numberStart"> First significant digit of the number</param> 
        ''' <param name="numberEnd"> Position after the number</param> 
        Private Shared Sub FindNumberEnd(ByVal str As Object, ByVal start As Integer, ByVal [end] As Integer, ByRef numberStart As Integer, ByRef numberEnd As Integer)

            Dim text As String = CStr(str)

            'skip the leading zeros:
            numberStart = start
            While numberStart < [end] AndAlso text(numberStart) = "0"c
                numberStart += 1
            End While

            'find the end of the number:
            numberEnd = numberStart
            While numberEnd < [end] AndAlso Char.IsNumber(text, numberEnd)
                numberEnd += 1
            End While

        End Sub

#End Region

    End Class

End Namespace
