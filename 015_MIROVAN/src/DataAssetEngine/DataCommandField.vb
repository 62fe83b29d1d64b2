' Describes one field of a data command: its column name, alias, whether it is output, a grouping
' aggregate, a sort setting and a filter string. Two shared regular expressions are built once, in
' the shared constructor, before the type is first used: one for double-quoted text and one for
' single-quoted text. Because the class implements INotifyPropertyChanged, a BindingList holding
' it can report edits to the item, and Clone gives callers a shallow copy.
Imports System.Text.RegularExpressions
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine
Public Class DataCommandField
    Implements ICloneable
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Shared mySingleQuoteRegExPattern As Regex
    Shared myDoubleQuoteRegExPattern As Regex

    Shared Sub New()
        ' Group 1 captures the text between one pair of quotes. Because [^"]* stops at the next
        ' quote, the input a = "x" and "y" gives two matches, x and y. IgnoreCase has no effect on
        ' quote characters, and Compiled moves the compilation cost into type initialisation.
        myDoubleQuoteRegExPattern = New Regex("""([^""]*)""", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        ' The same pattern with apostrophes: for the input name = 'Bob', group 1 captures Bob.
        mySingleQuoteRegExPattern = New Regex("'([^']*)'", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
    End Sub

    Public Sub New(ByVal aColumnData As DataColumn)

    End Sub

    Public Sub New(ByVal aSchemaTable As DataTable)

    End Sub

    Private mySchemaTable As DataTable

    Private myColumn As String
    Public Property Column() As String
        Get
            Return myColumn
        End Get
        Set(ByVal value As String)
            myColumn = value
        End Set
    End Property


    Private myAlias As String
    Public Property [Alias]() As String
        Get
            Return myAlias
        End Get
        Set(ByVal value As String)
            myAlias = value
        End Set
    End Property


    ReadOnly Property Table() As String

        Get
            Return Nothing
        End Get
    End Property


    Private bOutput As Boolean
    Public Property Output() As Boolean
        Get
            Return bOutput
        End Get
        Set(ByVal value As Boolean)
            bOutput = value
        End Set
    End Property


    Private myGroupBy As GroupingAggregate
    Public Property GroupBy() As GroupingAggregate
        Get
            Return myGroupBy
        End Get
        Set(ByVal value As GroupingAggregate)
            myGroupBy = value
        End Set
    End Property


    Private mySort As Sort
    Public Property Sort() As Sort
        Get
            Return mySort
        End Get
        Set(ByVal value As Sort)
            mySort = value
        End Set
    End Property


    Private myFilter As String
    Public Property Filter() As String
        Get
            Return myFilter
        End Get
        Set(ByVal value As String)
            myFilter = value
        End Set
    End Property

    Protected Overridable Sub OnPropertyChanged(ByVal e As System.ComponentModel.PropertyChangedEventArgs)

    End Sub

    Private Sub FirePropertyChanged(ByVal aProperty As String)

    End Sub

    ''' <summary>
    ''' MemberwiseClone copies every field, including the delegate that backs PropertyChanged, so
    ''' the copy starts with the same subscribers as the original. Object-typed fields such as
    ''' GroupBy and Sort share their referenced objects.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        Return Me.MemberwiseClone()
    End Function

    Public Function GetFilterExpression() As String


        Return Nothing
    End Function

    Public Function GetFullName() As String
        ' Passing True makes the parameterless form the bracketed variant.
        Return GetFullName(True)
    End Function

    Public Function GetFullName(ByVal bAddBrackets As Boolean) As String

        Return Nothing
    End Function

End Class
End Namespace
