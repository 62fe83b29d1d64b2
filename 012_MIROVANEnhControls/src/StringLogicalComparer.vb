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
