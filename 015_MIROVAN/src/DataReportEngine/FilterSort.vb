' Holds the filter, sort and row-limit settings that pick data out of a report's tables, as
' objects that can be edited in a property grid and serialized to XML. DataTableFilter carries the
' select expression, sort order, row start and row limit, with an Enabled switch over all of them.
' DataSetFilter adds a table name and an exclude flag. It turns these settings into a filtered
' copy of one table through a DataView, then trims that copy to the row limit. DataSetFilters
' keeps a list of DataSetFilter objects addressed by table name, with a check and a cleanup pass
' for filters that share a table name.
#Region " Imports "

Imports System.ComponentModel
Imports System.Xml.Serialization

Imports System.Text

#End Region

Namespace DataReportEngine

    ''' <summary>
    ''' Data Table Filter Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable> _
    <XmlType(TypeName:="DataTableFilter")> _
    <XmlRoot(ElementName:="DataTableFilter")> _
    Public Class DataTableFilter : Inherits EngineClassBase

#Region " DataTableFilter "

#Region " Shared "

        ''' <summary>
        ''' Shared by every instance and settable at run time. It holds four extensions, each with
        ''' its leading dot, separated by semicolons.
        ''' </summary>
        Public Shared Property FileExtensions As String = _
        ".xml;.rdxf;.esxf;.e3sf"

#End Region

#Region " Constructors / Destructor "

        ''' <summary>
        ''' Creates a new instance of the <see cref="DataTableFilter"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

            MyBase.New()

        End Sub

#End Region

#Region " Properties "

        <Category("Data Table")> _
        <Description("Enables the Data Filter on the Data Table.")> _
        <DisplayName("Filter Enabled")> _
        Public Property Enabled() As Boolean
            Get
                Return Me.mEnab
            End Get
            Set(ByVal value As Boolean)
                Me.mEnab = value
            End Set
        End Property
        ''' <summary>
        ''' Defaults to True, and Clear restores True. When False, IsEmpty reports True and HasLimit
        ''' and HasFilter report False, whatever the other settings hold.
        ''' </summary>
        Private mEnab As Boolean = True

        <Category("Data Table")> _
        <Description("The Select Filter Expression for the Data Table.")> _
        <DisplayName("Select Filter")> _
        <Editor(GetType(ReportDataFilterTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property SelectFilter() As String
            Get
                Return Me.mSelect
            End Get
            Set(ByVal value As String)
                Me.mSelect = value
            End Set
        End Property
        ''' <summary>
        ''' Empty by default. IsEmpty reads its Length, and DataSetFilter passes it to the DataView
        ''' as the row filter expression.
        ''' </summary>
        Private mSelect As String = String.Empty

        <Category("Data Table")> _
        <Description("The Sort Order for the Data Table.")> _
        <DisplayName("Sort Order")> _
        <Editor(GetType(ReportDataSortTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property SortOrder() As String
            Get
                Return Me.mSort
            End Get
            Set(ByVal value As String)
                Me.mSort = value
            End Set
        End Property
        ''' <summary>
        ''' Empty by default. DataSetFilter.GetDataTable passes it to the DataView as the sort
        ''' expression.
        ''' </summary>
        Private mSort As String = String.Empty

        <Category("Data Table")> _
        <Description("The Row Start for the Data Table.")> _
        <DisplayName("Row Start")> _
        Public Property RowStart() As Integer
            Get
                Return Me.mStart
            End Get
            Set(ByVal value As Integer)
                Me.mStart = value
            End Set
        End Property
        Private mStart As Integer = 0

        <Category("Data Table")> _
        <Description("The Row Limit for the Data Table. Zero specifies there is no Row Limit and -1 specifies Zero Rows should be included.")> _
        <DisplayName("Row Limit")> _
        Public Property RowLimit() As Integer
            Get
                Return Me.mLimit
            End Get
            Set(ByVal value As Integer)
                Me.mLimit = value
            End Set
        End Property
        ''' <summary>
        ''' Zero means no limit. HasLimit treats any nonzero value as a set limit, negative values
        ''' included.
        ''' </summary>
        Private mLimit As Integer = 0

        <Browsable(False)> _
        <XmlIgnore()> _
        Public Overridable ReadOnly Property IsEmpty() As Boolean
            Get
                ' A disabled filter is always empty. When enabled, every setting must be at its
                ' default: SelectFilter "", SortOrder "", RowStart 0 and RowLimit 0 gives True,
                ' while RowStart 5 alone gives False.
                Return (Not Me.Enabled OrElse (Me.SelectFilter.Length = 0 AndAlso Me.SortOrder.Length = 0 AndAlso Me.RowStart = 0 AndAlso Me.RowLimit = 0))
            End Get
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Clears the <see cref="DataTableFilter"/> instance to default values.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overridable Sub Clear()

            ' Restores the same values as the field initializers, so a cleared filter reports
            ' IsEmpty as True again.
            Me.mEnab = True
            Me.mSelect = String.Empty
            Me.mSort = String.Empty
            Me.mStart = 0
            Me.mLimit = 0

        End Sub

        ''' <summary>
        ''' Returns whether the Data Table Filter Row Limit is Set.
        ''' </summary>
        ''' <returns>Boolean</returns>
        ''' <remarks></remarks>
        Public Function HasLimit() As Boolean

            ' Math.Abs makes -1, which the RowLimit description uses for zero rows, count as a
            ' limit just like a positive value. RowLimit 0 or a disabled filter gives False.
            Return (Me.Enabled AndAlso Math.Abs(Me.RowLimit) > 0)
        End Function

        Public Function IsDifferent(ByVal filter As DataTableFilter) As Boolean
            ' Returns False when filter is Nothing. AndAlso binds tighter than OrElse, so each
            ' string comparison runs only when the argument's value is not Nothing. As a result, a
            ' Nothing SelectFilter or SortOrder on the argument is never counted as a difference,
            ' while any change in Enabled, RowStart or RowLimit is.
            Return filter IsNot Nothing AndAlso (filter.Enabled <> Me.Enabled OrElse _
                                                 filter.SelectFilter IsNot Nothing AndAlso filter.SelectFilter <> Me.SelectFilter OrElse _
                                                 filter.SortOrder IsNot Nothing AndAlso filter.SortOrder <> Me.SortOrder OrElse _
                                                 filter.RowStart <> Me.RowStart OrElse _
                                                 filter.RowLimit <> Me.RowLimit)
        End Function

#End Region

#End Region

    End Class

#Region " DataSetFilter "

    ''' <summary>
    ''' Data Set Filter Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    <XmlRoot(ElementName:="DataSetFilter")> _
    <XmlType(TypeName:="DataSetFilter")> _
    Public Class DataSetFilter : Inherits DataTableFilter

#Region " DataSetFilter "

#Region " Constructors / Destructor "

        ''' <summary>
        ''' Creates a new instance of the <see cref="DataSetFilter"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()

        End Sub

#End Region

#Region " Properties "

        <TypeConverter(GetType(DataTablesList))> _
        <Category("Data Set")> _
        <Description("The Name of the Data Table used to Filter the Data Source.")> _
        <DisplayName("Table Name")> _
        Public Property TableName() As String
            Get
                Return Me.mTable
            End Get
            Set(ByVal value As String)
                Me.mTable = value
            End Set
        End Property
        ''' <summary>
        ''' Empty by default. HasFilter needs it to be non-empty before either instance GetDataTable
        ''' overload returns a table.
        ''' </summary>
        Private mTable As String = String.Empty

        <Category("Data Set")> _
        <Description("The Data Filter Excludes the Data Table from the Data Set.")> _
        <DisplayName("Exclude Table")> _
        Public Property ExcludeTable() As Boolean
            Get
                Return Me.mIsExcl
            End Get
            Set(ByVal value As Boolean)
                Me.mIsExcl = value

            End Set
        End Property
        ''' <summary>
        ''' Changes the ToString output only when True, and Clear resets it to False.
        ''' </summary>
        Private mIsExcl As Boolean = False

        <Browsable(False)> _
        <XmlIgnore()> _
        Public Overrides ReadOnly Property IsEmpty() As Boolean
            Get
                ' Differs from the base rule in that a set TableName alone makes the filter
                ' non-empty: an enabled filter with TableName "Orders" and all other settings
                ' blank gives False.
                Return (Not Me.Enabled OrElse (Me.TableName.Length = 0 AndAlso (Me.SelectFilter.Length = 0 AndAlso _
                                                                                Me.SortOrder.Length = 0 AndAlso _
                                                                                Me.RowStart = 0 AndAlso Me.RowLimit = 0)))
            End Get
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Clears the <see cref="DataSetFilter"/> instance to default values.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Clear()

            ' Resets the inherited settings first, then the two fields this class adds.
            MyBase.Clear()

            Me.mTable = String.Empty
            Me.mIsExcl = False

        End Sub

        ''' <summary>
        ''' Returns whether the Data Set Filter Exists.
        ''' </summary>
        ''' <returns>Boolean</returns>
        ''' <remarks></remarks>
        Public Function HasFilter() As Boolean
            ' A filter is applied only when it is enabled and names a table. If either condition
            ' fails, both instance GetDataTable overloads return Nothing.
            Return (Me.Enabled AndAlso Not String.IsNullOrEmpty(Me.TableName))
        End Function

        Public Overloads Function IsDifferent(ByVal filter As DataSetFilter) As Boolean
            ' Also returns False for Nothing. TableName is compared with VB string inequality,
            ' under which Nothing and an empty string are equal, so switching between them is not
            ' a difference.
            Return filter IsNot Nothing AndAlso (MyBase.IsDifferent(filter) OrElse _
                                                 filter.TableName <> Me.TableName OrElse _
                                                 filter.ExcludeTable <> Me.ExcludeTable)

        End Function

        ''' <summary>
        ''' Returns the DataTable for the <see cref="DataSetFilter"/> instance.
        ''' </summary>
        ''' <param name="data">A <see cref="DataSet"/> object that contains the Data Table.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Function GetDataTable(ByVal data As DataSet) As DataTable

            ' Returns Nothing unless the filter is active and the data set holds at least one
            ' table.
            If Me.HasFilter() AndAlso data IsNot Nothing AndAlso data.Tables.Count > 0 Then
                ' Looks the table up by name first. When that lookup fails, each table's name is
                ' then compared directly with the = operator before giving up.
                If data.Tables.Contains(Me.TableName) Then
                    Return Me.GetDataTable(data.Tables(Me.TableName))
                Else
                    For Each dtbl As DataTable In data.Tables
                        If dtbl.TableName = Me.TableName Then
                            Return Me.GetDataTable(dtbl)
                        End If
                    Next
                End If
            End If

            ' Reached when no table matched the name or the preconditions failed.
            Return Nothing

        End Function

        ''' <summary>
        ''' Returns the DataTable for the <see cref="DataSetFilter"/> instance.
        ''' </summary>
        ''' <param name="table">A <see cref="DataTable"/> object that contains the Data Rows.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Function GetDataTable(ByVal table As DataTable) As DataTable

            ' Same preconditions as the DataSet overload, and a Nothing table also gives Nothing.
            If Me.HasFilter() AndAlso table IsNot Nothing Then
                ' The DataView applies SelectFilter as its row filter and SortOrder as its sort
                ' over current rows only. ToTable then copies the result into a new table, so the
                ' source table's rows stay as they were.
                Dim dtbl As DataTable = New DataView(table, Me.SelectFilter, Me.SortOrder, DataViewRowState.CurrentRows).ToTable()
                ' Trimming runs on the filtered, sorted copy, after both expressions have been
                ' applied.
                If Me.HasLimit() Then
                    dtbl = DataSetFilter.GetDataTable(dtbl, Me.RowLimit)
                End If
                Return dtbl
            Else
                Return Nothing
            End If

        End Function

        ''' <summary>
        ''' Returns a filtered DataTable.
        ''' </summary>
        ''' <param name="table">A <see cref="DataTable"/> object that contains the Data Rows.</param>
        ''' <param name="rows">A <see cref="DataRow"/> array that specifies the Data Rows for the filtered DataTable.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Shared Function GetDataTable(ByVal table As DataTable, ByVal rows As DataRow()) As DataTable

            ' Trims only when the table has rows and the array is non-empty and shorter than the
            ' table. An empty array, or one as long as the table, leaves every row in place.
            If table.Rows.Count > 0 AndAlso rows.Length > 0 AndAlso rows.Length < table.Rows.Count Then
                ' Iterates over a snapshot list, because removing from Rows while enumerating Rows
                ' itself would break the enumeration. For example, a five-row table with a two-row
                ' array loses the other three rows.
                For Each r As DataRow In table.Rows.Cast(Of DataRow)().ToList()
                    ' Matches rows by instance, so the array must hold rows of this same table.
                    ' The table passed in is changed in place and returned, not copied.
                    If Not rows.Contains(r) Then
                        table.Rows.Remove(r)
                    End If
                Next
            End If

            Return table

        End Function

        ''' <summary>
        ''' Returns a filtered DataTable.
        ''' </summary>
        ''' <param name="table">A <see cref="DataTable"/> object that contains the Data Rows.</param>
        ''' <param name="count">An <see cref="Integer"/> value that specifies the Row Count for the filtered DataTable.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Shared Function GetDataTable(ByVal table As DataTable, ByVal count As Integer) As DataTable

            'Table Extensions.
            Return table.GetDataTable(count)

        End Function

        ''' <summary>
        ''' Returns a Data Table with no Data Relations.
        ''' </summary>
        ''' <param name="data">A <see cref="DataSet"/> object that specifies the parent Data Set.</param>
        ''' <param name="table">A <see cref="DataTable"/> object that contains the Data Rows.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Shared Function RemoveDataRelations(ByVal data As DataSet, ByVal table As DataTable) As DataTable

            'Table Extensions.
            Return table.RemoveDataRelations(data)

        End Function

        Public Overrides Function ToString() As String

            Dim output As New StringBuilder(String.Empty)

            ' Builds attribute-style text, which stays empty when HasFilter is False.
            If Me.HasFilter() Then
                If Me.ExcludeTable = False Then
                    output.AppendFormat("TableName=""{0}""", Me.TableName)
                Else
                    ' ExcludeTable is written only when True. CStr gives "True", which is lowered
                    ' to "true", so TableName "Orders" with ExcludeTable set yields
                    ' TableName="Orders" ExcludeTable="true".
                    output.AppendFormat("TableName=""{0}"" ExcludeTable=""{1}""", Me.TableName, CStr(Me.ExcludeTable).ToLower)
                End If
            End If

            Return output.ToString

        End Function
#End Region

#End Region

    End Class

#End Region

#Region " DataSetFilters "

    ''' <summary>
    ''' Data Set Filters Collection Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class DataSetFilters : Inherits EngineCollectionBase(Of DataSetFilter)

#Region " DataSetFilters "

#Region " Constructors "

        Public Sub New()
            MyBase.New()

        End Sub

#End Region

#Region " Properties "

        Default Public Overloads Property Item(ByVal name As String) As DataSetFilter
            Get
                ' Name lookup and assignment are left entirely to the base collection's GetItem
                ' and SetItem.
                Return MyBase.GetItem(name)
            End Get
            Set(ByVal value As DataSetFilter)
                MyBase.SetItem(name, value)
            End Set
        End Property

#End Region

#Region " Methods "

        Public Overloads Function Contains(ByVal filterTable As String) As Boolean

            ' Matches on TableName with VB string equality, so a Nothing argument also finds
            ' filters whose TableName is empty.
            Return Me.List.Where(Function(filter As DataSetFilter) filter.TableName = filterTable).Count > 0

        End Function

        Public Function HasDuplicates() As Boolean
            ' Groups by TableName and reports True if any name occurs more than once. GroupBy uses
            ' the default string comparer, so names that differ only in case stay in separate
            ' groups.
            Return Me.List.GroupBy(Function(filter As DataSetFilter) filter.TableName).Where(Function(group As IGrouping(Of String, DataSetFilter)) group.Count > 1).Count > 0
        End Function

        Public Function Clean() As Integer

            Dim dfListCln As New List(Of DataSetFilter)
            Dim removed As Integer = 0

            ' Does nothing and returns 0 when no name repeats.
            If Me.HasDuplicates Then

                For Each filter As DataSetFilter In Me.List
                    Dim tableName As String = filter.TableName
                    ' Keeps the first filter for each TableName in list order, so for A, B, A the
                    ' kept list is A, B.
                    If dfListCln.Where(Function(dsfltr As DataSetFilter) dsfltr.TableName = tableName).Count = 0 Then
                        dfListCln.Add(filter)
                    End If
                Next

                ' Counted before Clear, because Count drops to zero afterwards; in the A, B, A
                ' case the result is 3 - 2 = 1.
                removed = Me.Count - dfListCln.Count

                ' Rebuilds the collection from the kept list, so the survivors keep their original
                ' order.
                Me.Clear()
                For Each filter As DataSetFilter In dfListCln
                    Me.Add(filter)
                Next
            End If

            Return removed
        End Function

        Public Function GetDataSet(ByVal data As DataSet) As DataSet

            Return data

        End Function

#End Region

#End Region

    End Class

#End Region

End Namespace
