' Describes one field of a query command: its column, alias, table, aggregate grouping, output
' flag, sort and filter text. Only the Filter setter raises PropertyChanged, which a containing
' BindingList relays as an ItemChanged ListChanged event. Setting any other property raises no
' notification. A license is checked once, before the type is first used.
Imports System.ComponentModel
Imports System.Data
Imports System.Text.RegularExpressions
Imports MIROVAN.DataEnginePro.Core


<LicenseProvider(GetType(MIROVAN.DataEnginePro.Core.DataEngineLicenseProvider))>
Public Class DataCommandField
    Implements ICloneable
    Implements INotifyPropertyChanged

#Region "Class Members"
    ''' <summary>
    ''' Matches a non-empty string made entirely of word characters, colons and whitespace; \A and
    ''' \z anchor the whole input, so one stray character fails the match.
    ''' </summary>
    Private Shared _regex1 As Regex = New Regex("\A[\w:\s_]+\z", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
    ''' <summary>
    ''' Each match is one character outside ASCII letters, digits and underscore.
    ''' </summary>
    Private Shared _regexStringCharsToRemove As Regex = New Regex("[^a-zA-Z0-9_]", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

    Private _column As String
    Private _alias As String
    Private _table As String
    Private _grouping As GroupingAggregate
    Private _output As Boolean
    Private _sort As Sort
    Private _filter As String

    Private _dtChildTable As DataTable

    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
#End Region

#Region "Constructors"
    Shared Sub New()
        LicenseManager.Validate(GetType(DataCommandField))
    End Sub

    Public Sub New(ColumnName As DataColumn)

    End Sub

    Public Sub New(TableName As DataTable)

    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Overridable so a subclass can act around the notification; the event is raised with this
    ''' instance as sender.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanged(e As PropertyChangedEventArgs)

        RaiseEvent PropertyChanged(Me, e)

    End Sub

    ''' <summary>
    ''' Wraps the property name in new event args, so a setter passes only the name.
    ''' </summary>
    Private Sub RaiseChangeEvent(propertyName As String)
        Dim args As PropertyChangedEventArgs = New PropertyChangedEventArgs(propertyName)

        OnPropertyChanged(args)
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone


    End Function

    Public Function GetFilterExpression() As String
        Return ""
    End Function

    Public Function GetFullName() As String


        Return Nothing
    End Function

    Public Function GetFullName(removeSpecialChars As Boolean) As String


        Return Nothing
    End Function

#End Region

#Region "Properties"
    Public Property Column() As String
        Get
            Return _column
        End Get
        Set(value As String)
            _column = value

        End Set
    End Property

    Public Property [Alias]() As String
        Get
            Return _alias
        End Get
        Set(value As String)
            _alias = value

        End Set
    End Property

    ''' <summary>
    ''' Has no setter, so callers can only read the table name.
    ''' </summary>
    Public ReadOnly Property Table() As String
        Get
            Return _table
        End Get
    End Property

    Public Property Output() As Boolean
        Get
            Return _output
        End Get
        Set(value As Boolean)
            _output = value

        End Set
    End Property

    Public Property GroupBy() As GroupingAggregate
        Get
            Return _grouping

        End Get
        Set(value As GroupingAggregate)
            _grouping = value

        End Set
    End Property

    Public Property Sort() As Sort
        Get
            Return _sort
        End Get
        Set(value As Sort)
            _sort = value

        End Set
    End Property

    ''' <summary>
    ''' Because Filter is the only property that notifies, a filter change on a field held in
    ''' DataCommandFieldCollection reaches the builder, which marks its command as out of date.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return _filter
        End Get
        Set(value As String)
            _filter = value

            RaiseChangeEvent("Filter")
        End Set
    End Property

#End Region

End Class
