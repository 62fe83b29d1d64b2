' Collects the inputs for a query over a DataSchema: the field list, the Distinct and GroupBy
' flags, a group-by extension, a Top value and custom SQL text. Changes to the field list,
' Distinct, GroupBy or GroupByExtension set bAutoGenSQL, so the builder can tell that its inputs
' changed since the flag was last cleared. Field-list changes reach the builder through the
' collection's ListChanged event, wired in the constructor.
Imports System.ComponentModel.Design
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine
Public Class DataCommandBuilder
    Dim bFixWhere As Boolean
    Dim myGroupByExtension As GroupByExtension
    ''' <summary>
    ''' Change flag set to True by the ListChanged handler and by the setters of Distinct, GroupBy
    ''' and GroupByExtension. The Top and Sql setters leave it unchanged.
    ''' </summary>
    Dim bAutoGenSQL As Boolean
    Dim myQueryFields As DataCommandFieldCollection
    Dim mySchema As DataSchema
    ''' <summary>
    ''' Starts as an empty string and takes whatever text the Sql setter receives.
    ''' </summary>
    Dim myCustomSQL As String = ""
    Dim bDistinct As Boolean = False
    ''' <summary>
    ''' Backing field for GroupBy; the spelling of the name is kept as declared.
    ''' </summary>
    Dim bGrouby As Boolean = False

    ''' <summary>
    ''' The constructor is Friend, so only code in the same assembly can create a builder, and it
    ''' must be given the schema that it exposes through Schema.
    ''' </summary>
    Friend Sub New(ByVal aSchema As DataSchema)
        myQueryFields = New DataCommandFieldCollection
        mySchema = aSchema
        ' The collection must exist before the handler is attached. Because DataCommandField
        ' implements INotifyPropertyChanged, BindingList raises ListChanged for edits to an item
        ' as well as for adds and removes.
        AddHandler myQueryFields.ListChanged, AddressOf BindingList_Lists_ListChanged
    End Sub

    Public Property ConnectionString() As String


    ''' <summary>
    ''' The change type in e is not checked, so any kind of list change, including a reset, sets the
    ''' flag.
    ''' </summary>
    Private Sub BindingList_Lists_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)

        bAutoGenSQL = True
    End Sub

    Public Property Distinct() As Boolean
        Get
            Return bDistinct
        End Get
        Set(ByVal value As Boolean)
            bDistinct = value
            bAutoGenSQL = True
        End Set
    End Property

    Public Property GroupBy() As Boolean
        Get
            Return bGrouby
        End Get
        Set(ByVal value As Boolean)
            bGrouby = value
            bAutoGenSQL = True
        End Set
    End Property

    Public Property GroupByExtension() As GroupByExtension
        Get
            Return myGroupByExtension
        End Get
        Set(ByVal value As GroupByExtension)
            myGroupByExtension = value
            bAutoGenSQL = True
        End Set
    End Property
    ''' <summary>
    ''' Read-only, so callers edit this same instance in place and the ListChanged subscription made
    ''' in the constructor stays attached.
    ''' </summary>
    Public ReadOnly Property QueryFields() As DataCommandFieldCollection
        Get
            Return myQueryFields
        End Get
    End Property

    Friend ReadOnly Property Schema() As DataSchema
        Get
            Return mySchema
        End Get
    End Property

    Private Function GetSelect() As String
        Return Nothing
    End Function


    Private Function GetFrom() As String
        Return Nothing
    End Function
    Private Function GetWhere() As String
        Return Nothing
    End Function

    Private Function GetGroupBy() As String
        Return Nothing
    End Function

    Private Function GetOrderBy() As String
        Return Nothing
    End Function

    Private Function GetTopClause() As String
        Return Nothing
    End Function

    Private Function GetJoin(ByVal testTable As DataTable, ByVal otherTable As DataTable) As DataRelation
        Return Nothing
    End Function


    Private Function LinkTables(ByVal testTable As DataTable, ByVal Items2Rlelation As System.Collections.Generic.List(Of DataTable)) As Boolean
        Return True
    End Function

    Public Property Sql() As String
        Get


            Return Nothing
        End Get
        Set(ByVal value As String)
            ' Only the text is stored; setting it does not touch bAutoGenSQL.
            myCustomSQL = value

        End Set
    End Property

    Private myTop As Integer
    Public Property Top() As Integer
        Get
            Return myTop
        End Get
        Set(ByVal value As Integer)
            myTop = value

        End Set
    End Property

    Private myStartRowIndex As Integer

End Class
End Namespace
