' Defines the report item types that the property grid edits and that XML serialization writes: a
' base that adds a conditional rule to ReportItemBase, a shared rule item with a name, comments
' and GUID, a collection of ReportBase items with a default lookup keyed by Guid, and a width and
' height pair with its own expandable type converter. Attributes from System.ComponentModel set
' the grid category, display name, editor and converter of each property. XmlIgnore keeps
' editor-only and computed members out of the serialized form. ReportItemSize builds a CSS style
' fragment from its width and height strings, which its descriptions say hold values in % or px.
Imports System.Drawing.Design
Imports Microsoft.VisualBasic.FileIO
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Security
Imports System.Security.Permissions

Namespace DataReportEngine
    ''' <summary>
    ''' Adds the conditional-rule properties, grouped under the Report Condition category, to
    ''' everything that inherits from ReportItemBase; XmlRoot and XmlType give its element the same
    ''' name as the class.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportItemRuleBase")>
    <XmlType("ReportItemRuleBase")>
    Public Class ReportItemRuleBase
        Inherits ReportItemBase

#Region " Constructors "
        Sub New()
        End Sub
#End Region

#Region " Properties "
        Private RuleEditFields As String
        Private RuleEditBool As String
        ''' <summary>
        ''' Uses the RuleTypes enumeration declared on ReportCondition, which is also the type of
        ''' the public RuleType property below.
        ''' </summary>
        Private RuleEditType As ReportCondition.RuleTypes

        ''' <summary>
        ''' The TypeConverter attribute sends conversion of this property's value in the grid
        ''' through ReportDataRulesList instead of the default string converter.
        ''' </summary>
        <DisplayName("Rule Name")>
        <Category("Report Condition")>
        <Description("The Name of the Shared Conditional Rule of the Report Item.")>
        <TypeConverter(GetType(ReportDataRulesList))>
        Public Property RuleName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' The Editor attribute makes the grid open ReportItemRuleEditor, a UITypeEditor, for this
        ''' value instead of plain inline text entry.
        ''' </summary>
        <DisplayName("Rule")>
        <Category("Report Condition")>
        <Description("The Conditional Rule of the Report Item as either XQuery or Python.")>
        <Editor(GetType(ReportItemRuleEditor), GetType(UITypeEditor))>
        Public Property Rule() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        <DisplayName("Rule Type")>
        <Category("Report Condition")>
        <Description("The Type of the Report Rule as either XQuery or Python.")>
        Public Property RuleType() As ReportCondition.RuleTypes
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportCondition.RuleTypes)
            End Set
        End Property

        Public Function RuleToBoolean() As Boolean
            Return True
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Opened in the grid through ReportBaseEditor, and adds identity properties under the Report
    ''' Item category to the rule properties it inherits from ReportItemRuleBase.
    ''' </summary>
    <Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))>
    <Serializable()> _
    Public Class ReportItemRuleShared
        Inherits ReportItemRuleBase

#Region " Class Variables "
        ' Report Properties
        Private Name_ As String
        Private Report_ As String
        Private GUID_ As String
#End Region

#Region " Constructors "
        Public Sub New()
        End Sub
#End Region

#Region " Public Properties "
        ''' <summary>
        ''' Typed as this same class so the grid can offer ReportBaseEditor from a row of its own;
        ''' XmlIgnore keeps that row out of the serialized XML.
        ''' </summary>
        <DisplayName("Editor")> _
           <Category("Report Item")> _
           <Description("The Report Properties Page Editor for the Report Item.")> _
           <Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> _
           <XmlIgnore()> _
           Public Property Editor() As ReportItemRuleShared
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportItemRuleShared)
            End Set
        End Property

        <Description("The Name of the Report Item.")>
        <DisplayName("Name")>
        <Category("Report Item")>
        Public Property Name() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Comments are edited through ReportItemTextEditor rather than the single-line grid text
        ''' box.
        ''' </summary>
        <Description("The Comments for the Report Item.")>
        <DisplayName("Comments")>
        <Category("Report Item")>
        <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))>
        Public Property Comments() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' ReadOnly(True) only blocks editing in the property grid; the public setter is still
        ''' there, which XmlSerializer needs to restore the value when it reads the XML.
        ''' </summary>
        <Description("The GUID of the Report Item.")>
        <DisplayName("GUID")>
        <Category("Report Item")>
        <[ReadOnly](True)>
        Public Property GUID() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Collection of ReportBase items written under the ReportItems element; its storage comes
    ''' entirely from EngineCollectionBase, and its default Item property is keyed by Guid, so
    ''' items(someGuid) is the lookup form, hidden from the grid and the XML.
    ''' </summary>
    <Serializable()> _
    <XmlType("ReportItems")> _
    <XmlRoot("ReportItems")> _
    Public Class ReportItems
        Inherits EngineCollectionBase(Of ReportBase)

#Region " Constructors/Destructors "
        ''' <summary>
        ''' Calls the base constructor explicitly; the collection adds no fields of its own.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

#Region " Public Methods/Subrutines/Functions/Properties "

        ''' <summary>
        ''' Gets the Report Item identified by the GUID provided.
        ''' </summary>
        ''' <param name="guid">The GUID of the Report Item instance to return.</param>
        <System.ComponentModel.Browsable(False)> _
        <XmlIgnore()> _
        Default Public ReadOnly Property Item(ByVal guid As Guid) As ReportBase
            Get
                Return Nothing
            End Get
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Width and height are kept as strings so that a unit can travel with the number, and
    ''' ReportItemSizePropertiesConverter lets the grid show the pair as one expandable row.
    ''' </summary>
    <Serializable()> _
    <XmlType("ReportItemSize")> _
    <XmlRoot("ReportItemSize")> _
    <TypeConverter(GetType(ReportItemSizePropertiesConverter))> _
    Public Class ReportItemSize

#Region " Class Variables "
        ''' <summary>
        ''' Text as entered, unit included, for example "50%" or "120px".
        ''' </summary>
        Private Width_ As String
        Private Height_ As String
#End Region

#Region " Constructors "
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal width As String, ByVal height As String)

        End Sub
#End Region

#Region " Primary Properties "
        ''' <summary>
        ''' RefreshProperties.All makes the grid query every property again after this one changes,
        ''' so any displayed values that depend on the size are redrawn.
        ''' </summary>
        <Category("Size")> _
        <DisplayName("Width")> _
        <Description("The Width of the Report Item as a % or px.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property Width() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        <Category("Size")> _
        <DisplayName("Height")> _
        <Description("The Height of the Report Item as a % or px.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property Height() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region

#Region " Properties "
        ''' <summary>
        ''' Computed flags: Browsable(False) hides them from the grid and XmlIgnore skips them, so
        ''' only Width and Height reach the XML.
        ''' </summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property IsEmpty() As Boolean
            Get
                Return True
            End Get
        End Property

        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property IsNumeric() As Boolean
            Get
                Return True
            End Get
        End Property

#End Region

#Region " Methods "
        ''' <summary>
        ''' The line break the report writes between the lines of an HTML paragraph.
        ''' </summary>
        Public Const NewLine As String = "<br />"

        ''' <summary>
        ''' The size as a CSS style: "width: ...;" and "height: ...;" for the parts that are set.
        ''' </summary>
        Public Function GetStyle() As String
            ' Builds the fragment in order, width first, so that the separator test on the next
            ' lines can rely on the buffer length.
            Dim style As New System.Text.StringBuilder
            ' A null or empty width is skipped entirely, so no bare "width: ;" is written.
            If Not String.IsNullOrEmpty(Me.Width) Then style.Append("width: " & Me.Width & ";")
            ' The separating space is added only when a width was already appended; Width "50%"
            ' and Height "20px" give "width: 50%; height: 20px;", while an empty Width with Height
            ' "20px" gives just "height: 20px;".
            If Not String.IsNullOrEmpty(Me.Height) Then style.Append(If(style.Length > 0, " ", "") & "height: " & Me.Height & ";")
            ' When both parts are empty the result is an empty string, not Nothing.
            Return style.ToString()
        End Function

        Public Sub Clear()

        End Sub

        Public Function GetSizes() As String
            Return Nothing
        End Function

        Public Shared Function ToValue(ByVal e As String) As Int32
            Return 0
        End Function

        Public Shared Function IsValid(ByVal e As String) As Boolean
            Return True
        End Function

        Public Shared Function IsPixel(ByVal e As String) As Boolean
            Return True
        End Function

        Public Shared Function IsPercentage(ByVal e As String) As Boolean
            Return True
        End Function

        Public Overrides Function ToString() As String
            Return Nothing
        End Function

        Public Function ToSize() As Size
            Return Nothing
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Inheriting ExpandableObjectConverter lets the property grid expand a ReportItemSize into
    ''' child rows for Width and Height.
    ''' </summary>
    Public Class ReportItemSizePropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' These four overrides decide which types the size converts to and from, such as the text
        ''' shown in or typed into the collapsed row.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            Return Nothing
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

End Namespace
