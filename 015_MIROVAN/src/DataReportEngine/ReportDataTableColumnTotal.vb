Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Defines the report item object as a <see cref="ReportDataTableColumnTotal"/> object.
    ''' </summary>
    <System.Serializable()> _
    <System.Xml.Serialization.XmlRoot("ReportDataTableColumnTotal")> _
    <System.Xml.Serialization.XmlType(TypeName:="ReportDataTableColumnTotal")> _
    Public Class ReportDataTableColumnTotal
        Inherits ReportItemRuleBase

        ''' <summary>
        ''' Link to the table column whose name matches this total. It is set by SetItem and never
        ''' serialized.
        ''' </summary>
        Private RDTRDC As ReportDataTableColumn
        ''' <summary>
        ''' Backing fields for Name, GUID and Hidden, so a total holds these values in its own
        ''' storage. Because the three properties are declared Overloads, a call made through a
        ''' base-typed reference that has a member with the same signature reaches that base member,
        ''' not these fields.
        ''' </summary>
        Private TotalName As String
        Private TotalGUID As String
        Private TotalHidden As Boolean

        ''' <summary>
        ''' Renaming a bound total can register a value total on its column. Example: renaming
        ''' "Amount" to "Sum" calls AddValueTotal("Sum") only when the column reports having neither
        ''' "Amount" nor "Sum". Setting the same name again adds nothing.
        ''' </summary>
        <Category("Report Item")>
        <Description("The Name of the Report Item.")>
        <DisplayName("Name")>
        Public Overridable Overloads Property Name As String
            Get
                Return Me.TotalName
            End Get
            Set(value As String)
                ' The old name must be read before TotalName is overwritten at the assignment
                ' below, or the old-name check would compare the new name with itself.
                Dim OldName As String = Me.Name
                Dim NewName As String = value
                ' The DataColumn link exists only after SetItem or a direct assignment. Until
                ' then, for example while the XML serializer is filling properties, the name is
                ' stored with no effect on any column.
                Dim Object1 As ReportDataTableColumn = Me.DataColumn
                If Not (Object1 Is Nothing) Then
                    Dim NewValue As Boolean = False
                    Dim Object2 As ReportDataTableColumnTotal = Me
                    If Not (Object2 Is Nothing) Then
                        ' String.Equals treats two Nothing values as equal, so clearing an already
                        ' empty name does not count as a change.
                        If Not (String.Equals(OldName, NewName)) Then NewValue = True
                    Else
                        NewValue = True
                    End If
                    ' The name is stored before the column is queried, so it is kept even if
                    ' HasValueTotal or AddValueTotal throws.
                    Me.TotalName = value
                    If NewValue Then
                        ' Both names are checked because when the column already has a total under
                        ' the old name, nothing is added for the new one.
                        If Not (Object1.HasValueTotal(value)) Then
                            If Not (Object1.HasValueTotal(OldName)) Then
                                Object1.AddValueTotal(value)
                            End If
                        End If
                    End If
                Else
                    Me.TotalName = value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Read-only in the property grid only. XML serialization still needs the public setter.
        ''' </summary>
        <Category("Report Item")>
        <[ReadOnly](True)>
        <Description("The GUID of the Report Item.")>
        <DisplayName("GUID")>
        Public Overridable Overloads Property GUID As String
            Get
                Return Me.TotalGUID
            End Get
            Set(value As String)
                Me.TotalGUID = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike Name, Hidden and GUID are plain stores with no side effects on the bound column.
        ''' </summary>
        <Description("Builds for Contextual Data but Hides the Report Item Output.")>
        <DisplayName("Hidden")>
        <Category("Report Item")>
        Public Overridable Overloads Property Hidden As Boolean
            Get
                Return Me.TotalHidden
            End Get
            Set(value As Boolean)
                Me.TotalHidden = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the total itself so the grid's editor opens on this object, and assignments are
        ''' ignored. XmlIgnore stops the serializer from following the self-reference.
        ''' </summary>
        <Category("Report Item")>
        <DisplayName("Editor")>
        <Description("The Report Properties Page Editor for the Report Item.")>
        <Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <XmlIgnore()>
        Public Overloads Property Editor As ReportDataTableColumnTotal
            Get
                Return Me
            End Get
            Set(value As ReportDataTableColumnTotal)
            End Set
        End Property

        ''' <summary>
        ''' The aggregate to apply, chosen from ReportRunningTotal.TotalFunctions. Being an
        ''' auto-property, it has no default other than the enum's zero value.
        ''' </summary>
        <DisplayName("Function")>
        <Description("The Total Function for the Data Column on the Report Data Table.")>
        <Category("Report Column Total")>
        Public Property [Function] As ReportRunningTotal.TotalFunctions

        ''' <summary>
        ''' The styling object is edited through ReportTableColumnTotalEditor in the grid and is
        ''' Nothing until assigned.
        ''' </summary>
        <DisplayName("Total Styling")>
        <Description("The Report Data Table Column Total Styling.")>
        <Category("Report Column Total")>
        <Editor(GetType(ReportTableColumnTotalEditor), GetType(UITypeEditor))>
        Public Property Style As ReportTableColumnTotal

        ''' <summary>
        ''' Unlike Style, this collection is required: SetReport and SetNamespace call into it
        ''' unconditionally, and SetItem does so whenever a matching column is found.
        ''' </summary>
        <Category("Report Column Total")>
        <Title("Report Total Value Stylings")>
        <DisplayName("Total Value Stylings")>
        <Description("The Total Value Stylings of the Report Table Column.")>
        <Size(700, 600)>
        Public Property ValueStyles As ReportDataTableCellValueStylings

        ''' <summary>
        ''' The grid offers choices for this string through the ReportStylesList converter, but any
        ''' string can be stored.
        ''' </summary>
        <DisplayName("Style Name")>
        <Description("The Style Name of the Report Data Table Column Total.")>
        <Category("Report Column Total")>
        <TypeConverter(GetType(ReportStylesList))>
        Public Property StyleName As String

        <DisplayName("Formatting")>
        <Description("The Data Formatting for the Report Data Table Column Total.")>
        <Category("Report Column Total")>
        <Editor(GetType(ReportFieldFormattingEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Formatting As ReportFieldFormatting

        ''' <summary>
        ''' A single string that may hold several format names joined by the | character.
        ''' </summary>
        <DisplayName("Data Format")>
        <Description("The Names of the Report Data Format(s) delimited by a | separator.")>
        <Category("Report Column Total")>
        <TypeConverter(GetType(ReportDataFormatsList))>
        Public Property DataFormat As String

        <DisplayName("Orientation")>
        <Description("The Report Data Table Column Total Text Orientation.")>
        <Category("Report Column Total")>
        Public Property Orientation As System.Drawing.RotateFlipType

        <DisplayName("As Image")>
        <Description("The Report Data Table Column Total Text as an Image.")>
        <Category("Report Column Total")>
        Public Property AsImage As Boolean

        ''' <summary>
        ''' Edited with ReportExpressionEditor and shown through
        ''' ReportBaseExpressionPropertiesConverter, so the grid can expand its sub-properties.
        ''' </summary>
        <DisplayName("Expression")>
        <Category("Report Column Total")>
        <Editor(GetType(ReportExpressionEditor), GetType(UITypeEditor))>
        <TypeConverter(GetType(ReportBaseExpressionPropertiesConverter))>
        <Description("The Expression for the Report Data Table Column Total.")>
        Public Property Expression As ReportExpression

        ''' <summary>
        ''' Like Fields and ValueStyles, this collection must be non-Nothing before SetReport or
        ''' SetNamespace run.
        ''' </summary>
        <Category("Report Column Total")>
        <DisplayName("Total Value Rules")>
        <Title("Report Value Rules")>
        <Description("The list of Report Value Rules for the Report Column Total.")>
        Public Property ValueRules As ReportValueRules

        ''' <summary>
        ''' FieldGlobal and RunningTotal store names picked through selector editors, not
        ''' references, so a renamed global or running total leaves these strings pointing at the
        ''' old name.
        ''' </summary>
        <Category("Report Column Total")>
        <DisplayName("Total Field Global")>
        <Description("The Name of the Report Data Column Total Field Global.")>
        <Editor(GetType(ReportGlobalSelector), GetType(UITypeEditor))>
        Public Property FieldGlobal As String

        <Category("Report Column Total")>
        <DisplayName("Total Running Total")>
        <Description("The Name of the Report Data Total Column Running Total.")>
        <Editor(GetType(ReportRunningTotalSelector), GetType(UITypeEditor))>
        Public Property RunningTotal As String

        ''' <summary>
        ''' QueryName names a shared query, while Query holds inline query text; both are kept as
        ''' independent strings.
        ''' </summary>
        <Category("Report Column Total")>
        <DisplayName("Total Query Name")>
        <Description("The Name of the Shared Query for the Report Total.")>
        <TypeConverter(GetType(ReportDataQueriesList))>
        Public Property QueryName As String

        <Category("Report Column Total")>
        <Title("Report Fields")>
        <ItemName("ReportField")>
        <DisplayName("Total Fields")>
        <Description("The list of Report Fields for the Report Data Column Total Query.")>
        Public Property Fields As ReportDataColumnFields

        <Category("Report Column Total")>
        <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))>
        <DisplayName("Total Query")>
        <Description("The Content of the Report Total Query.")>
        Public Property Query As String

        ''' <summary>
        ''' QueryType marks the Query text as either XQuery or Python.
        ''' </summary>
        <Category("Report Column Total")>
        <DisplayName("Total Query Type")>
        <Description("The Type of the Report Total Query as either XQuery or Python.")>
        Public Property QueryType As ReportDataColumn.QueryTypes

        ''' <summary>
        ''' QueryContext picks a table context, and QueryContainer names the container within it,
        ''' chosen through ReportDataColumnQueryContextEditor.
        ''' </summary>
        <Category("Report Column Total")>
        <DisplayName("Total Query Context")>
        <Description("The Context of the Report Data Table Column Total for a Query.")>
        Public Property QueryContext As ReportDataTabling.ReportDataTableContexts

        <Category("Report Column Total")>
        <DisplayName("Total Query Container")>
        <Description("The Name of the Query Container Context of the Report Data Table Column Total for a Query.")>
        <Editor(GetType(ReportDataColumnQueryContextEditor), GetType(UITypeEditor))>
        Public Property QueryContainer As String

        ''' <summary>
        ''' Hidden from the grid and from XML. SetItem rebuilds this link from Name after loading.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore()>
        Protected Friend Property DataColumn As ReportDataTableColumn
            Get
                Return Me.RDTRDC
            End Get
            Set(value As ReportDataTableColumn)
                ' Assigning directly skips the name lookup SetItem does, so the caller must supply
                ' a column that matches this total.
                Me.RDTRDC = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves every collection property Nothing, so they must be assigned before SetReport,
        ''' SetNamespace or SetItem run.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passes the report to the child collections. Fields, ValueStyles and ValueRules must
        ''' already be assigned or this throws.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
            ' The base class is given the report first, then each child collection, so all of them
            ' share the same owner.
            MyBase.SetReport(Owner)
            Me.Fields.SetReport(Owner)
            Me.ValueStyles.SetReport(Owner)
            Me.ValueRules.SetReport(Owner)
        End Sub
        ''' <summary>
        ''' Unlike SetReport and SetNamespace, only the base class is informed; the child
        ''' collections are not given the parent.
        ''' </summary>
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub
        ''' <summary>
        ''' Same rule as SetReport: all three child collections must be assigned.
        ''' </summary>
        Public Overrides Sub SetNamespace(ByVal e As String)
            ' The namespace is pushed in the same order as the report in SetReport: base first,
            ' then Fields, ValueStyles, ValueRules.
            MyBase.SetNamespace(e)
            Me.Fields.SetNamespace(e)
            Me.ValueStyles.SetNamespace(e)
            Me.ValueRules.SetNamespace(e)
        End Sub

        ''' <summary>
        ''' Binds this total to the table column whose name equals its own. p must be a
        ''' ReportDataTable or CType throws. When no column matches, the previous link stays and the
        ''' value stylings are not bound.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
            If Not (Parent Is Nothing) Then
                Dim MyTable As ReportDataTable = CType(Parent, ReportDataTable)
                ' The lookup matches on this total's current Name. Renaming a total after binding
                ' does not move the link until SetItem runs again. If no column matches, the
                ' lookup yields Nothing.
                Dim MyColumn As ReportDataTableColumn = MyTable.TableColumns.Find(Function(column) column.Name = Me.Name)
                If Not (MyColumn Is Nothing) Then
                    Me.RDTRDC = MyColumn
                    ' Value stylings are keyed "Total" here. The three-argument overload passes
                    ' the caller's key instead.
                    Me.ValueStyles.SetItem(Owner, Me, "Total")
                End If
            End If
        End Sub
        ''' <summary>
        ''' Same binding as the two-argument overload, except that the caller's context item is
        ''' passed to the value stylings instead of the fixed "Total" key.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
            If Not (Parent Is Nothing) Then
                Dim MyTable As ReportDataTable = CType(Parent, ReportDataTable)
                ' When Name is Nothing, only a column whose name compares equal to Nothing can
                ' match.
                Dim MyColumn As ReportDataTableColumn = MyTable.TableColumns.Find(Function(column) column.Name = Me.Name)
                If Not (MyColumn Is Nothing) Then
                    Me.RDTRDC = MyColumn
                    Me.ValueStyles.SetItem(Owner, Me, contextItem)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Length of the name after every occurrence of the marker text is removed. It throws when
        ''' Name is Nothing.
        ''' </summary>
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property NameLength As Integer
            Get
                ' The If operator turns a Nothing name into an empty string, so a total with no
                ' name reports a length of 0.
                Dim CleanName As String = If(Me.Name, String.Empty)
                CleanName = CleanName.Replace("&HDDA&", "")
                CleanName = CleanName.Replace("&HDDA&", "")
                Return CleanName.Length
            End Get
        End Property

        ''' <summary>
        ''' Returns Name, which may be Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Used wherever the total is shown as text, so an unnamed total shows as Nothing
            ' rather than a placeholder.
            Return Me.Name
        End Function

    End Class

End Namespace
