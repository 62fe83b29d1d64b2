' Defines the design-time and data types for report resources, running totals and report sections.
' Property-grid support comes from UITypeEditor subclasses, type converters and a filter
' attribute. Collections are built on EngineCollectionBase. The converter's resource list is held
' in one Shared array, so every instance and every property that uses it sees the same list.
' Several fields are excluded from binary serialization, XML or the grid, so running values and
' table-of-contents state do not persist with a report.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.ComponentModel.Design
Imports System.IO
Imports System.Drawing

Namespace DataReportEngine

#Region "Report Resource File Editor"

    ''' <summary>
    ''' As a UITypeEditor, the property grid asks GetEditStyle which kind of button or dropdown to
    ''' show, then calls EditValue and stores whatever it returns.
    ''' </summary>
    Public Class ReportResourceFileEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        End Function

    End Class

    Public Class UIResourceFilenameEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

        End Function

        <RefreshProperties(RefreshProperties.All)> _
        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        End Function

    End Class

#End Region

#Region "Report Resource Files"

    ''' <summary>
    ''' Can only be placed on properties. The filter text is kept exactly as passed, with no
    ''' validation, so a null or empty filter is returned unchanged by Filter.
    ''' </summary>
    <AttributeUsage(System.AttributeTargets.Property)> _
    Public Class ResourceFileDialogFilterAttribute
        Inherits Attribute

        Private mFilter As String

        Public ReadOnly Property Filter As String
            Get
                Return Me.mFilter
            End Get
        End Property

        Public Sub New(Filter As String)
            Me.mFilter = Filter
        End Sub

    End Class

    ''' <summary>
    ''' ExpandableObjectConverter makes the property grid show the object's own properties as
    ''' expandable child rows.
    ''' </summary>
    Public Class ReportResourceFilePropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' This returns True only for the source types the base converter converts.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        ''' <summary>
        ''' Answers yes for every destination type, so callers that check first always go on to call
        ''' ConvertTo.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        End Function

    End Class

    ''' <summary>
    ''' XmlType and XmlRoot fix the XML element name to ReportResources, whether the collection is
    ''' the document root or a member of another type.
    ''' </summary>
    <Serializable()> _
    <Xml.Serialization.XmlType(TypeName:="ReportResources")> _
    <Xml.Serialization.XmlRoot("ReportResources")> _
    Public Class ReportResources
        Inherits EngineCollectionBase(Of ReportResource)

    End Class

    ''' <summary>
    ''' A StringConverter that offers standard values, used to turn a string property into a pick
    ''' list of resource names.
    ''' </summary>
    Public Class ReportResourcesList
        Inherits StringConverter

        ''' <summary>
        ''' Shared, so one array serves all converter instances and every property that uses this
        ''' converter.
        ''' </summary>
        Private Shared mResources As String()

        Public Sub New()

        End Sub

        <Xml.Serialization.XmlIgnore()> _
        Public Shared ReadOnly Property Resources As String()
            Get

            End Get
        End Property

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

        End Function

        ''' <summary>
        ''' Returning True makes the property grid show a dropdown of the standard values.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' True marks the list as closed, so the grid does not accept typed text outside the
        ''' standard values.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

    End Class

#End Region

#Region "Report Running Total"

    ''' <summary>
    ''' The Editor attribute on the class makes the grid use ReportBaseEditor for any property of
    ''' this type.
    ''' </summary>
    <Serializable()> _
    <Editor(GetType(ReportBaseEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Class ReportRunningTotal
        Inherits ReportGlobal

        ''' <summary>
        ''' The list of possible totaling functions.
        ''' </summary>
        Public Enum TotalFunctions As Integer
            ''' <summary>
            ''' Values are numbered explicitly, so the stored integer for each function stays
            ''' stable. None is 0, which makes it the default when nothing is assigned.
            ''' </summary>
            None = 0
            Sum = 1
            Subtract = 2
            Average = 3
            Average_Non_Zero = 4
            Count = 5
            Max = 6
            Min = 7
            First = 8
            Last = 9
            Diff_First = 10
            Diff_Last = 11
            Range = 12
            StdDev = 13
            Variance = 14
            Geometric_Mean = 15
            Mode = 16
            RMS = 17
            Entropy = 18
        End Enum

        ''' <summary>
        ''' Has no initializer and New only calls the base constructor, so a new running total
        ''' starts as None (0).
        ''' </summary>
        Private mTotalFunction As TotalFunctions

        ''' <summary>
        ''' XmlIgnore keeps this property out of saved XML. It exists only to open ReportBaseEditor
        ''' from the Report Item category.
        ''' </summary>
        <System.ComponentModel.DisplayName("Editor")> _
        <Xml.Serialization.XmlIgnore()> _
        <Editor(GetType(ReportBaseEditor), GetType(Drawing.Design.UITypeEditor))> _
        <Category("Report Item"), _
        Description("The Report Properties Page Editor for the Report Item.")> _
        Public Property Editor As ReportRunningTotal
            Get

            End Get
            Set(ByVal value As ReportRunningTotal)

            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The collected values are skipped by binary serialization, XML serialization and the
        ''' grid, so they never persist with the report.
        ''' </summary>
        <System.NonSerialized()> _
        <System.ComponentModel.Browsable(False)> _
        <System.Xml.Serialization.XmlIgnore()> _
        Public Values As List(Of ReportRunningTotalValue)

        <System.ComponentModel.Description("The Total Function of the Report Running Total.")> _
        <System.ComponentModel.DisplayName("Total Function")> _
        <System.ComponentModel.Category("Report Data")> _
        Public Property TotalFunction As TotalFunctions
            Get
                Return Me.mTotalFunction
            End Get
            Set(value As TotalFunctions)

            End Set
        End Property


        Public Sub Clear()

        End Sub

        Public Function ToValue() As Decimal

        End Function

        ''' <summary>
        ''' The two Shared overloads differ only in the element type of the list: plain decimals or
        ''' ReportRunningTotalValue items. Each takes the function explicitly, not from an instance.
        ''' </summary>
        Public Shared Function ToValue(Values As List(Of Decimal), e As TotalFunctions) As Decimal

        End Function

        Public Shared Function ToValue(Values As List(Of ReportRunningTotalValue), e As TotalFunctions) As Decimal

        End Function

    End Class

    ''' <summary>
    ''' A named decimal entry with a string identifier.
    ''' </summary>
    Public Class ReportRunningTotalValue

        Private mName As String

        Private mValue As Decimal

        Private mGUID As String

        Public Sub New(e As String, p As Decimal)
            ' Chains to the three-argument constructor so setup lives in one place. Callers
            ' without a third value get an empty string for it.
            Me.New(e, p, "")
        End Sub

        Public Sub New(e As String, p As Decimal, s As String)

        End Sub

        Public Property Name As String
            Get
                Return Me.mName
            End Get
            Set(value As String)
                Me.mName = value
            End Set
        End Property

        Public Property Value As Decimal
            Get
                Return Me.mValue
            End Get
            Set(value As Decimal)
                Me.mValue = value
            End Set
        End Property

        ''' <summary>
        ''' Held as text rather than System.Guid, so any string is accepted with no format check.
        ''' The Guid indexer on ReportRunningTotals takes a System.Guid instead.
        ''' </summary>
        Public Property GUID As String
            Get
                Return Me.mGUID
            End Get
            Set(value As String)
                Me.mGUID = value
            End Set
        End Property

    End Class

    Public Class ReportRunningTotalSelector
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        End Function

    End Class

    <Serializable()> _
    Public Class ReportRunningTotals
        Inherits EngineCollectionBase(Of ReportRunningTotal)

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Declared Shadows, so through a ReportRunningTotals reference every base Item overload is
        ''' hidden and only this Guid lookup is reachable. Code holding the base type still sees the
        ''' base indexers. It is also kept out of the grid and XML.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        <System.Xml.Serialization.XmlIgnore()> _
        Default Public Shadows ReadOnly Property Item(ByVal e As System.Guid) As ReportRunningTotal
            Get

            End Get
        End Property

    End Class


#End Region

#Region "Report Section"

    <Serializable()> _
    <Xml.Serialization.XmlType(TypeName:="ReportSection")> _
    <Xml.Serialization.XmlRoot("ReportSection")> _
    Public Class ReportSection
        Inherits ReportSectionBase

        ''' <summary>
        ''' NonSerialized excludes this field and the next two from binary serialization. mTOC
        ''' carries no such mark, so it is serialized with the section.
        ''' </summary>
        <System.NonSerialized()> _
        Private mTOCEnabled As Boolean

        <System.NonSerialized()> _
        Private mTOCIndex As Boolean

        <System.NonSerialized()> _
        Private mItemIndex As Single

        Private mTOC As ReportSectionTOC

        Public Sub New()


        End Sub

        ''' <summary>
        ''' The grid opens ReportSectionTOCEditor for this property.
        ''' </summary>
        <System.ComponentModel.DisplayName("TOC")> _
        <System.ComponentModel.Category("Report Output")> _
        <System.ComponentModel.Editor(GetType(ReportSectionTOCEditor), GetType(Drawing.Design.UITypeEditor))> _
        <System.ComponentModel.Description("Includes the Report Section in the Report Table of Contents.")> _
        Public Property TOC As ReportSectionTOC
            Get

            End Get
            Set(value As ReportSectionTOC)

            End Set
        End Property

        ''' <summary>
        ''' Protected Friend gives access to this assembly and to subclasses. This property and the
        ''' next two are also hidden from the grid and XML.
        ''' </summary>
        <Xml.Serialization.XmlIgnore()> _
        <System.ComponentModel.Browsable(False)> _
        Protected Friend ReadOnly Property TOCEnabled As Boolean
            Get

            End Get
        End Property

        <Xml.Serialization.XmlIgnore()> _
        <System.ComponentModel.Browsable(False)> _
        Protected Friend ReadOnly Property TOCIndex As Boolean
            Get

            End Get
        End Property

        <Xml.Serialization.XmlIgnore()> _
        <System.ComponentModel.Browsable(False)> _
        Protected Friend Property ItemIndex As Single
            Get

            End Get
            Set(value As Single)

            End Set
        End Property

        Public Sub LoadTOC()

        End Sub

        Public Overrides Sub SetReport(Owner As Report)
            ' Forwards to the base implementation unchanged.
            MyBase.SetReport(Owner)
        End Sub

        Public Overrides Sub SetParent(Parent As ReportBase)
            ' Forwards to the base implementation unchanged.
            MyBase.SetParent(Parent)
        End Sub

        Public Overrides Sub SetNamespace(e As String)

        End Sub

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(Owner As Report, contextItem As Object)

        End Sub

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)


        End Sub

    End Class

#End Region

End Namespace
