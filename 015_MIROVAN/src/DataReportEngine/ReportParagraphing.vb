Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

''' <summary>
''' Paragraph item built on ReportText. The XmlType and XmlRoot names fix the element name in saved
''' reports, so renaming the class leaves saved files readable but changing these names does not.
''' </summary>
<Serializable(), _
XmlType("ReportParagraphing"), _
XmlRoot("ReportParagraphing")> _
Public Class ReportParagraphing

    Inherits ReportText

#Region "Report Paragraph Properties"
    ''' <summary>
    ''' The Report Paragraph Type.
    ''' </summary>
    Public Enum ParagraphTypes As Integer
        ''' <summary>
        ''' Content is 0, so a paragraph whose type was never set counts as printable Content.
        ''' </summary>
        Content = 0
        Information = 1
    End Enum

    Private _ParagraphType As ParagraphTypes
    Private _Namespace As String
    Private _DataContext As ReportDataContext
    Private _ContextSource As ReportDataSourceContext.ContextSources
    Private _ContextName As String

    ''' <summary>
    ''' When the paragraph is rendered: always, never, or when its rule query evaluates True.
    ''' </summary>
    Public Enum ReportItemRuleOptions
        Always = 0
        Query = 1
        Never = 2
    End Enum

    ''' <summary>
    ''' When the paragraph is rendered (RuleToBoolean).
    ''' </summary>
    <Category("Report Condition"), DisplayName("Rule"), _
    Description("Renders the Report Paragraph Always, Never or when its Rule Query is True.")> _
    Public Property Rule As ReportItemRuleOptions

    ''' <summary>
    ''' The XQuery that decides, for the Query rule, whether the paragraph is rendered.
    ''' </summary>
    <Category("Report Condition"), DisplayName("Rule Query"), _
    Editor(GetType(ReportItemRuleEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    Description("The XQuery Expression evaluated for the Query Rule; the Report Paragraph is rendered when it is True.")> _
    Public Property RuleQuery As String

    ''' <summary>
    ''' Evaluates the rule query on the paragraph's context; True when it yields "true" (or a
    ''' number other than 0).
    ''' </summary>
    Private Function RunQuery() As Boolean
        Dim result As String = Me.EvaluateXQuery(Me.RuleQuery)
        Dim flag As Boolean
        If Boolean.TryParse(result, flag) Then Return flag
        Dim number As Double
        Return Double.TryParse(result, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) AndAlso number <> 0
    End Function

    ''' <summary>
    ''' The Report Paragraph Type as printable Content or non-printable Information.
    ''' </summary>
    ''' <value>Content or Information</value>
    ''' <returns>Content or Information</returns>
    ''' <remarks>The Report Paragraph Type.</remarks>
    <Description("The Report Paragraph Type as printable Content or non-printable Information."), _
    DisplayName("Paragraph Type"), _
    Category("Report Output")> _
    Public Property ParagraphType() As ParagraphTypes
        Get
            Return Me._ParagraphType
        End Get
        Set(value As ParagraphTypes)
            Me._ParagraphType = value
        End Set
    End Property

    ''' <summary>
    ''' Neither constructor creates Border or any of the other objects below, so each stays Nothing
    ''' until it is assigned or deserialized.
    ''' </summary>
    Private _Border As ReportTableBorder

    ''' <summary>
    ''' The Paragraph Border style.
    ''' </summary>
    ''' <returns>ReportTableBorder</returns>
    ''' <remarks>The Paragraph Border Style.</remarks>
    <Description("The Paragraph Border Style."), _
    Category("Report Paragraph"), _
    DisplayName("Border")> _
    Public Property Border() As ReportTableBorder
        Get
            Return Me._Border
        End Get
        Set(ByVal value As ReportTableBorder)
            Me._Border = value
        End Set
    End Property

    Private _Background As ReportBackground

    ''' <summary>
    ''' The Report Paragraph Background Color and Image.
    ''' </summary>
    ''' <returns>ReportBackground</returns>
    ''' <remarks>The Report Paragraph Background.</remarks>
    <Category("Report Paragraph"), _
    Description("The Report Paragraph Background Color and Image."), _
    DisplayName("Background")>
    Public Property Background() As ReportBackground
        Get
            Return Me._Background
        End Get
        Set(ByVal value As ReportBackground)
            Me._Background = value
        End Set
    End Property

    Private _HorizontalRuler As ReportHorizontalRuler

    ''' <summary>
    ''' The Report Horizontal Ruler either Above, Below or Both.
    ''' </summary>
    ''' <value>Property Value</value>
    ''' <returns>Property Value</returns>
    ''' <remarks>The Report Horizontal Ruler either Above, Below or Both.</remarks>
    <Description("The Report Horizontal Ruler either Above, Below or Both."), _
    DisplayName("Horizontal Ruler"), _
    Category("Report Paragraph")> _
    Public Property HorizontalRuler() As ReportHorizontalRuler
        Get
            Return Me._HorizontalRuler
        End Get
        Set(ByVal value As ReportHorizontalRuler)
            Me._HorizontalRuler = value
        End Set
    End Property

    Private _Size As ReportItemSize

    ''' <summary>
    ''' The Size of the Report Paragraph.
    ''' </summary>
    ''' <value>ReportItemSize</value>
    ''' <returns>ReportItemSize</returns>
    ''' <remarks>The Size of the Report Paragraph.</remarks>
    <Description("The Size of the Report Paragraph."), _
    Category("Report Paragraph"), _
    DisplayName("Size")> _
    Public Property Size() As ReportItemSize
        Get
            Return Me._Size
        End Get
        Set(value As ReportItemSize)
            Me._Size = value
        End Set
    End Property

    Private _VAlign As HTML.VALIGN

    ''' <summary>
    ''' The Vertical Alignment of the Paragraph Text.
    ''' </summary>
    <Category("Report Paragraph"), _
    Description("The Vertical Alignment of the Paragraph Text."), _
    DisplayName("Vertical Align")> _
    Public Property VAlign() As HTML.VALIGN
        Get
            Return Me._VAlign
        End Get
        Set(ByVal value As HTML.VALIGN)
            Me._VAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Whole pixels. No range check is made, so zero and negative values are stored as given.
    ''' </summary>
    Private _Indent As Integer

    ''' <summary>
    ''' The Paragraph Indent in Px.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    ''' <remarks>The Paragraph Indent.</remarks>
    <DisplayName("Indent"), _
    Description("The Paragraph Indent in Px."), _
    Category("Report Paragraph")> _
    Public Property Indent() As Integer
        Get
            Return Me._Indent
        End Get
        Set(value As Integer)
            Me._Indent = value
        End Set
    End Property

    Private _Padding As Integer

    ''' <summary>
    ''' The Padding of the Report Paragraph.
    ''' </summary>
    ''' <value>Padding in Pixels.</value>
    ''' <returns>Padding in Pixels.</returns>
    ''' <remarks>The Padding of the Report Paragraph.</remarks>
    <Description("The Padding of the Report Paragraph."), _
    Category("Report Paragraph"), _
    DisplayName("Padding")> _
    Public Property Padding() As Integer
        Get
            Return Me._Padding
        End Get
        Set(value As Integer)
            Me._Padding = value
        End Set
    End Property

    Private _Spacing As Integer

    ''' <summary>
    ''' The Spacing of the Report Paragraph.
    ''' </summary>
    ''' <value>Spacing in Pixels.</value>
    ''' <returns>Spacing in Pixels.</returns>
    ''' <remarks>The Spacing of the Report Paragraph.</remarks>
    <DisplayName("Spacing"), _
    Description("The Spacing of the Report Paragraph."), _
    Category("Report Paragraph")> _
    Public Property Spacing() As Integer
        Get
            Return Me._Spacing
        End Get
        Set(value As Integer)
            Me._Spacing = value
        End Set
    End Property

    Private _ImageVAlign As HTML.VALIGN

    ''' <summary>
    ''' The Report Paragraph Image VAlign.
    ''' </summary>
    <DisplayName("Image VAlign"), _
    Description("The Report Paragraph Image VAlign."), _
    Category("Report Paragraph")> _
    Public Property ImageVAlign() As HTML.VALIGN
        Get
            Return Me._ImageVAlign
        End Get
        Set(ByVal value As HTML.VALIGN)
            Me._ImageVAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the images that ToOutput walks. It must be non-null before ToOutput runs, because For
    ''' Each over Nothing throws.
    ''' </summary>
    Private _Images As ReportParagraphImages

    ''' <summary>
    ''' The Report Paragraph Images.
    ''' </summary>
    <Description("The Report Paragraph Images."), _
    DisplayName("Images"), _
    ItemName("ReportImage"), _
    Title("Report Images"), _
    Category("Report Paragraph")> _
    Public Property Images() As ReportParagraphImages
        Get
            Return Me._Images
        End Get
        Set(ByVal value As ReportParagraphImages)
            Me._Images = value
        End Set
    End Property

    Private _CalendarVAlign As HTML.VALIGN

    ''' <summary>
    ''' The Report Paragraph Calendar VAlign.
    ''' </summary>
    <Description("The Report Paragraph Calendar VAlign."), _
    Category("Report Paragraph"), _
    DisplayName("Calendar VAlign")> _
    Public Property CalendarVAlign() As HTML.VALIGN
        Get
            Return Me._CalendarVAlign
        End Get
        Set(ByVal value As HTML.VALIGN)
            Me._CalendarVAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the calendars that ToOutput walks. The same non-null rule applies as for Images.
    ''' </summary>
    Private _Calendars As ReportParagraphCalendars

    ''' <summary>
    ''' The Report Paragraph Calendars.
    ''' </summary>
    ''' <value>ReportParagraphCalendars</value>
    ''' <returns>ReportParagraphCalendars</returns>
    ''' <remarks>The Report Paragraph Calendars.</remarks>
    <DisplayName("Calendars"), _
    ItemName("ReportCalendar"), _
    Title("Report Calendars"), _
    Description("The Report Paragraph Calendars."), _
    Category("Report Paragraph")> _
    Public Property Calendars() As ReportParagraphCalendars
        Get
            Return Me._Calendars
        End Get
        Set(ByVal value As ReportParagraphCalendars)
            Me._Calendars = value
        End Set
    End Property

    Private _Expressions As ReportExpressionItems

    ''' <summary>
    ''' The list of Report Expressions for the Paragraph.
    ''' </summary>
    ''' <value>Property Value</value>
    ''' <returns>Property Value</returns>
    <DisplayName("Expressions"), _
    ItemName("ReportExpression"), _
    Title("Report Expressions"), _
    Description("The list of Report Expressions for the Paragraph."), _
    Category("Report Paragraph")> _
    Public Property Expressions() As ReportExpressionItems
        Get
            Return Me._Expressions
        End Get
        Set(ByVal value As ReportExpressionItems)
            Me._Expressions = value
        End Set
    End Property

    Private _Fields As ReportFields

    ''' <summary>
    ''' The list of Report Fields for the Paragraph.
    ''' </summary>
    ''' <value>Property Value</value>
    ''' <returns>Property Value</returns>
    <Title("Report Fields"), _
    Description("The list of Report Fields for the Paragraph."), _
    DisplayName("Fields"), _
    Category("Report Paragraph")> _
    Public Property Fields() As ReportFields
        Get
            Return Me._Fields
        End Get
        Set(ByVal value As ReportFields)
            Me._Fields = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Create a new Report Paragraph.
    ''' </summary>
    ''' <remarks>New Report Paragraph.</remarks>
    Public Sub New()

        ' Call MyBase New ...
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Create a new Report Paragraph from a String.
    ''' </summary>
    ''' <param name="e">The String.</param>
    ''' <remarks>New Report Paragraph.</remarks>
    Public Sub New(ByVal e As String)

        ' Call MyBase New ...
        MyBase.New(e)

    End Sub

#End Region

#Region "Report Properties"
    ''' <summary>
    ''' The Build Option for the Report Item. 
    ''' </summary>
    ''' <value>Included In Build, Not Included In Build.</value>
    ''' <returns>Included In Build, Not Included In Build.</returns>
    ''' <remarks>The Report Item can be Included in the HTML and / or PDF Builds.</remarks>
    <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds."), _
    RefreshProperties(RefreshProperties.All), _
    Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    DisplayName("Build Option"), _
    Category("Report Output")> _
    Public Property BuildOption() As ReportBaseOutput.BuildOptions
        Get
            ' Backed by a field declared in the base class, not in this file.
            Return Me._BuildOption
        End Get
        Set(ByVal value As ReportBaseOutput.BuildOptions)
            Me._BuildOption = value
        End Set
    End Property

#End Region

#Region "Report Data Properties"
    ''' <summary>
    ''' The Report Item Namespace.
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks>The Report Item Namespace.</remarks>
    <Category("Report Data"), _
    Description("The Report Item Namespace."), _
    DisplayName("Namespace"), _
    TypeConverter(GetType(ReportDataNamespacesList))> _
    Public Property [Namespace]() As String
        Get
            ' The type converter only supplies the list offered in the grid. Any string can still
            ' be assigned here.
            Return Me._Namespace
        End Get
        Set(ByVal value As String)
            Me._Namespace = value
        End Set
    End Property

    ''' <summary>
    ''' The Data Context for the Report Paragraph.
    ''' </summary>
    ''' <value>ReportDataContext</value>
    ''' <returns>ReportDataContext</returns>
    ''' <remarks>The Data Context for the Report Paragraph.</remarks>
    <DisplayName("Data Context"), _
    Description("The Data Context for the Report Paragraph."), _
    Category("Report Data")> _
    Public Property DataContext() As ReportDataContext
        Get
            Return Me._DataContext
        End Get
        Set(value As ReportDataContext)
            Me._DataContext = value
        End Set
    End Property


    ''' <summary>
    ''' The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.
    ''' </summary>
    ''' <value>ReportDataSourceContext.ContextSources</value>
    ''' <returns>ReportDataSourceContext.ContextSources</returns>
    ''' <remarks>The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.</remarks>
    <Category("Report Data"), _
    DisplayName("Context Source"), _
    Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")> _
    Public Property ContextSource() As ReportDataSourceContext.ContextSources
        Get
            Return Me._ContextSource
        End Get
        Set(ByVal value As ReportDataSourceContext.ContextSources)
            Me._ContextSource = value
        End Set
    End Property

    ''' <summary>
    ''' The Data Context Name for the Report Item as the Report Shared Data Context.
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks>The Data Context Name for the Report Item as the Report Shared Data Context.</remarks>
    <TypeConverterAttribute(GetType(ReportDataContextsList)), _
    DisplayName("Context Name"), _
    Category("Report Data"), _
    Description("The Data Context Name for the Report Item as the Report Shared Data Context.")> _
    Public Property ContextName() As String
        Get
            Return Me._ContextName
        End Get
        Set(ByVal value As String)
            Me._ContextName = value
        End Set
    End Property

#End Region

#Region "Report Item Instance Properties"

    ''' <summary>
    ''' The Report Properties Page Editor for the Report Item.
    ''' </summary>
    ''' <returns>ReportParagraphing</returns>
    ''' <remarks>The Report Properties Editor for the Report Item.</remarks>
    <Category("Report Item"), _
    Description("The Report Properties Page Editor for the Report Item."), _
    DisplayName("Editor"), _
    Editor(GetType(ReportItemEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    XmlIgnore()> _
    Public Property Editor() As ReportParagraphing
        Get
            ' Reading this property runs Build on a paragraph with no Content yet, which gives it
            ' the fixed text; Content that is set stays. The property is XmlIgnore and its setter
            ' discards the value, so it is never saved.
            If String.IsNullOrEmpty(Me.Content) Then Me.Build()
            Return Me
        End Get
        Set(value As ReportParagraphing)

        End Set
    End Property

#End Region

#Region "Build Methods"
    ''' <summary>
    ''' To Output HTML.
    ''' </summary>
    ''' <returns>String</returns>
    Public Function ToOutput() As String

        ' Builds one HTML paragraph. Size, Images and Calendars must all be non-null, or this
        ' throws a NullReferenceException.
        Dim p As String = ""

        ' The Size style comes first and justify is appended after it. If Size also sets
        ' text-align, the justify value wins because it comes later.
        p = "<p style=""" & Me.Size.GetStyle & " text-align: justify;"">"

        ' Images are written in collection order, and only if their Position is Left or Right.
        ' Images with any other position (Both) are left out of the output.
        For Each e As ReportParagraphImage In Me.Images
            If e.Position = OutputPositions.Left Then
                p += e.ToOutput
            ElseIf e.Position = OutputPositions.Right Then
                p += e.ToOutput
            End If
        Next

        ' Both coordinates are tested because VB Or does not short-circuit. A calendar at exactly
        ' (0, 0) is skipped.
        For Each e As ReportParagraphCalendar In Me.Calendars
            If e.ActualLeft <> 0 Or e.ActualTop <> 0 Then
                p += e.ToOutput
            End If
        Next

        ' The body is this fixed text, not Content, so changes to Content do not show in this
        ' output. The text has two NewLine values on each side.
        p += ReportItemSize.NewLine & ReportItemSize.NewLine & "Report Properties Not Supported In This Version" & ReportItemSize.NewLine & ReportItemSize.NewLine

        ' Closes the tag opened with the style attribute, so every image and calendar above sits
        ' inside a single paragraph.
        p += "</p>"

        Return p

    End Function

    ''' <summary>
    ''' Build the Report Paragraph from the Binded Paragraph Content.
    ''' </summary>
    ''' <remarks>Build Data.</remarks>
    Public Sub Build()

        ' Replaces any existing Content unconditionally. Calling Build twice gives the same
        ' result.
        Me.Content = "Report Properties Not Supported In This Version"

    End Sub

#End Region

#Region "Set Functions"

    ''' <summary>
    ''' Set the Report for the Report Paragraph.
    ''' </summary>
    ''' <param name="Owner">The Report.</param>
    ''' <remarks>Set Report</remarks>
    Public Overrides Sub SetReport(ByVal Owner As Report)

        ' Set Report ...
        Me.Report = Owner

    End Sub

    ''' <summary>
    ''' Goes through the Namespace property rather than the field, so any logic added to that setter
    ''' also applies here.
    ''' </summary>
    Public Overrides Sub SetNamespace(ByVal e As String)

        Me.Namespace = e

    End Sub

    ''' <summary>
    ''' Set the Report Item Parent Report Tree Collection.
    ''' </summary>
    ''' <param name="Parent">The Parent Report Tree Collection.</param>
    ''' <remarks>Set the Parent</remarks>
    Public Overrides Sub SetParent(ByVal Parent As ReportBase)

        Me.Parent = Parent

    End Sub

    '  Localize the Report Item Instance.
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        ' Set the Parent Report, Parent Collection and Parent Report List / Collection
        Me.SetReport(Owner)

        ' Set the Parent and Report List / Collection ... 
        Me.SetParent(Parent)

    End Sub

    ''' <summary>
    ''' The extra argument s is ignored. This overload behaves exactly like the two-argument
    ''' SetItem.
    ''' </summary>
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        ' Set the Parent and Report List / Collection ... 
        Me.SetItem(Owner, Parent)

    End Sub

#End Region

#Region "Rule To Boolean Functions"
    ''' <summary>
    ''' Determine to Render the Report Item based on the Report Item Type Rule. If the Rule is Always the Report Item is Rendered, If Never the Report Item is not Rendered, if a Query Expression the Query Expression is Evaluated and the Report Item will be Rendered if Evaluated Value is True.
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks>Always True, Never False, or if a Query Expression whether the True False value is Returned.</remarks>
    Public Overloads Function RuleToBoolean() As Boolean

        ' Report Item Type Rule
        Select Case Me.Rule
            ' A Select with no Case Else. Any Rule value not listed falls through to Return
            ' Nothing, which becomes False for a Boolean.
            Case ReportItemRuleOptions.Always
                Return True
            Case ReportItemRuleOptions.Query
                ' The query runs again on every call. Its result is not cached.
                Return Me.RunQuery
            Case ReportItemRuleOptions.Never
                Return False
        End Select

        ' Default ...
        Return Nothing

    End Function

#End Region

End Class
End Namespace
