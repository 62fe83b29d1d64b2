' Builds the SELECT prefix of a SQL command for an owning DataSchema and holds the settings it
' draws on: a field list, DISTINCT, grouping, a row limit and raw command text. The row limit
' becomes a TOP clause only when the schema's connection reports TOP support. Changes to the field
' list, Distinct, GroupBy and GroupByExtension clear _commandBuilt. A license is checked once,
' before the type is first used.
Imports System.ComponentModel
Imports System.Data
Imports MIROVAN.DataEnginePro.Core

<LicenseProvider(GetType(MIROVAN.DataEnginePro.Core.DataEngineLicenseProvider))>
Public Class DataCommandBuilder

#Region "Class Members"
    Private _schema As DataSchema
    Private _distinct As Boolean

    Private _group As GroupByExtension
    Private _groupEnabled As Boolean
    Private _allowQueryBuilder As Boolean
    Private _queryFields As DataCommandFieldCollection
    Private _command As String
    Private _connectionString As String
    Private _top As Integer
    ''' <summary>
    ''' False means the settings have changed since a command was last built.
    ''' </summary>
    Private _commandBuilt As Boolean
    Private _topAllowed As Integer

#End Region

#Region "Constructors"
    Shared Sub New()
        ' Runs once per type before first use; Validate throws LicenseException if the attributed
        ' provider grants no license.
        LicenseManager.Validate(GetType(DataCommandBuilder))
    End Sub

    ''' <summary>
    ''' ownerSchema must not be Nothing, because GetTopString and the Top setter read
    ''' _schema.Connection.
    ''' </summary>
    Friend Sub New(ownerSchema As DataSchema)
        _schema = ownerSchema
        _queryFields = New DataCommandFieldCollection()

        ' BindingList raises ListChanged for adds, removes and resets, and for Filter changes
        ' because DataCommandField implements INotifyPropertyChanged.
        AddHandler _queryFields.ListChanged, AddressOf FieldList_ListChanged

    End Sub
#End Region

#Region "Methods"
    Private Sub FieldList_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
        _commandBuilt = False
    End Sub

    ''' <summary>
    ''' Example: with _top = 10 on a connection with SupportsTopKeyword, the result is "TOP (10) ".
    ''' With _top of 0 or less, or with no connection, the result is "".
    ''' </summary>
    Private Function GetTopString() As String
        Dim s As String = ""

        If _top > 0 AndAlso _schema.Connection IsNot Nothing Then
            If _schema.Connection.ConstructInfo.SupportsTopKeyword = False AndAlso _schema.Connection.ConstructInfo.Fwd_NestedSubQueryType = NestedSubQueryType.NotAllowed Then
                ' No TOP support here, so no row limit is emitted. A connection that lacks TOP but
                ' allows nested subqueries matches neither branch and also gets "".
                s = ""

            ElseIf _schema.Connection.ConstructInfo.SupportsTopKeyword Then
                s = "TOP (" & CStr(_top) & ") "

            End If
        End If

        Return s
    End Function

    Private Function GetDistinctString() As String
        If _distinct Then Return "DISTINCT "
        Return ""
    End Function

    Private Function GetSelectString() As String
        ' With Top 5 on a TOP-capable connection and Distinct set, the result is "SELECT TOP (5)
        ' DISTINCT ".
        Return "SELECT " & GetTopString() & GetDistinctString()
    End Function

    Private Function GetFromString() As String

        Return "FROM "
    End Function

    Private Function GetWhereString() As String
        Return ""
    End Function

    Private Function GetGroupingString() As String
        Return ""
    End Function

    Private Function AreTablesRelated(tableA As DataTable, tableB As DataTable) As DataRelation
        Return Nothing
    End Function

    Private Function AreTablesRelatedToList(table As DataTable, list As List(Of DataTable)) As Boolean
        Return True
    End Function


#End Region

#Region "Properties"
    Public Property ConnectionString() As String
        Get
            Return _connectionString

        End Get
        Set(value As String)
            _connectionString = value

        End Set
    End Property

    Public Property Distinct() As Boolean
        Get
            Return _distinct
        End Get
        Set(value As Boolean)
            _distinct = value
            _commandBuilt = False
        End Set
    End Property

    Public Property GroupBy() As Boolean
        Get
            Return _groupEnabled
        End Get
        Set(value As Boolean)
            _groupEnabled = value
            _commandBuilt = False
        End Set
    End Property

    Public Property GroupByExtension() As GroupByExtension
        Get
            Return _group
        End Get
        Set(value As GroupByExtension)
            _group = value
            _commandBuilt = False
        End Set
    End Property


    Public ReadOnly Property QueryFields() As DataCommandFieldCollection
        Get
            Return _queryFields
        End Get
    End Property

    Friend ReadOnly Property Schema() As DataSchema
        Get
            Return _schema
        End Get
    End Property

    Public Property Sql() As String
        Get
            Return _command
        End Get
        Set(value As String)
            _command = value

        End Set
    End Property

    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(value As Integer)
            ' With no connection, any value is stored; GetTopString treats 0 or less as no limit.
            ' A connection lacking both TOP and nested subqueries ignores the assignment, and _top
            ' keeps its previous value.
            If _schema.Connection IsNot Nothing Then
                If _schema.Connection.ConstructInfo.SupportsTopKeyword = False AndAlso _schema.Connection.ConstructInfo.Fwd_NestedSubQueryType = NestedSubQueryType.NotAllowed Then
                    ' not allowed to have top in fwd mode
                Else
                    _top = value

                End If
            Else
                _top = value
            End If
        End Set
    End Property


#End Region


End Class
