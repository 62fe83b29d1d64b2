' Defines the serializable pieces of a report model and the designer helpers that edit them in a
' property grid: a container that holds child report items, file items located by a URI (with a
' CSS variant), and a cover page section. The XmlRoot and XmlType attributes fix the element names
' used when a report is written to or read from XML. The TypeConverter and Editor attributes bind
' each model type to the converter and UITypeEditor classes declared alongside it. At run time the
' container hands its rendering to the owning report's Reporting object and passes its owning
' Report down to its child items. The inheritance chain ReportCSSFile, ReportContentFile,
' ReportContentFileBase, ReportItemBase lets each level override only the members it changes.
#Region " Imports "

Imports System
Imports System.IO
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Web
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.IO.Packaging
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Linq
Imports MIROVAN.DataReportEngine.HTML
Imports MIROVAN.Data.SQL
Imports MIROVAN.Data.SQL.SQLServer
Imports MIROVAN.Data.SQL.SQLExpress
Imports MIROVAN.Data.MicrosoftAccess
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Web.UI.WebControls

#End Region

Namespace DataReportEngine
  ''' <summary>
  ''' The XmlType and XmlRoot attributes pin the XML element name to "ReportContainer", so renaming
  ''' the class does not change the element name that saved reports use.
  ''' </summary>
  <Serializable(),
  XmlTypeAttribute(TypeName:="ReportContainer"),
  XmlRootAttribute("ReportContainer")>
  Public Class ReportContainer
    Inherits ReportBaseTable


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

    End Sub


#Region " Class Properties "

    Private mCollapsibleItem As ReportCollapsibleItem

    Private mHeaderProperties As ReportParagraphing

    Private mFooterProperties As ReportParagraphing

    ''' <summary>
    ''' The child item collection. It backs ReportItems and is the collection that SetReport passes
    ''' the owning report to.
    ''' </summary>
    Private mReportItems As ReportItems


    Private mLineBreak As LineBreaks

#Region " Report Container  "

    ''' <summary>
    ''' XmlIgnore keeps this property out of the saved XML. The Editor attribute makes the property
    ''' grid open ReportBaseEditor when this entry is edited, which puts the whole container on a
    ''' single editing page.
    ''' </summary>
    <Category("Report Item"),
    DisplayName("Editor"),
    Description("The Report Properties Page Editor for the Report Item."),
    Editor(GetType(ReportBaseEditor), GetType(Drawing.Design.UITypeEditor)),
    XmlIgnore()>
    Public Overloads Property Editor() As ReportContainer
      Get

      End Get
      Set(ByVal e As ReportContainer)

      End Set
    End Property


    <Category("Report Container"),
   DisplayName("Collapsible"),
   Description("The Report Container as a Collapsible Item in HTML.")>
    Public Overloads Property Collapsible() As ReportCollapsibleItem
      Get

      End Get
      Set(ByVal e As ReportCollapsibleItem)

      End Set
    End Property


    ''' <summary>
    ''' The TypeConverter lets the grid show the paragraph settings as an entry that can be
    ''' expanded. ReportParagraphingEditor supplies the edit dialog, and the Footer property below
    ''' uses the same pair.
    ''' </summary>
    <DisplayName("Header"), Category("Report Container"),
    Description("The Report Container Header Content."),
    TypeConverter(GetType(ReportParagraphPropertiesConverter)),
    Editor(GetType(ReportParagraphingEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Overloads Property ItemHeader As ReportParagraphing
      Get

      End Get
      Set(ByVal e As ReportParagraphing)

      End Set
    End Property


    <DisplayName("Footer"), Category("Report Container"),
    Description("The Report Container Footer Content."),
    TypeConverter(GetType(ReportParagraphPropertiesConverter)),
    Editor(GetType(ReportParagraphingEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Overloads Property ItemFooter As ReportParagraphing
      Get

      End Get
      Set(ByVal e As ReportParagraphing)

      End Set
    End Property


    ''' <summary>
    ''' XmlArrayItem(GetType(ReportBase)) tells XmlSerializer which element type to expect for each
    ''' entry of the list. The property is Overridable so ReportCoverPage can replace it with its
    ''' own attributes. Assigning a new collection only stores it; the new items learn their owner
    ''' only when SetReport is called afterwards.
    ''' </summary>
    <DisplayName("Items"), Category("Report Container"), Title("Report Items"),
    Description("The Report Items for the Container."), XmlArrayItem(GetType(ReportBase))>
    Public Overridable Overloads Property ReportItems() As ReportItems
      Get
        Return mReportItems
      End Get
      Set(ByVal e As ReportItems)
        mReportItems = e
      End Set
    End Property


    ''' <summary>
    ''' The name is in brackets because Namespace is a Visual Basic keyword. The values offered for
    ''' it come through the ReportDataNamespacesList converter.
    ''' </summary>
    <DisplayName("Namespace"), Category("Report Data"),
    TypeConverter(GetType(ReportDataNamespacesList)),
    Description("The Report Item Namespace.")>
    Public Overloads Property [Namespace]() As String
      Get

      End Get
      Set(ByVal e As String)

      End Set
    End Property

#End Region


#Region " Report Output "

    ''' <summary>
    ''' Line break values are flags, so FlagEnumUIEditor lets several be combined.
    ''' RefreshProperties.All makes the grid read every property again after a change, so any entry
    ''' that depends on this one is redrawn.
    ''' </summary>
    <Category("Report Output"),
    DisplayName("Line Break"),
    Description("The Line Break option for the Report Item."),
    Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor)),
    RefreshProperties(RefreshProperties.All)>
    Public Overloads Property LineBreak() As LineBreaks
      Get

      End Get
      Set(ByVal e As LineBreaks)

      End Set
    End Property


    ''' <summary>
    ''' This is also a flags value, so one item can be marked for the HTML build, the PDF build or
    ''' both at once. The grid refreshes all entries after it changes, in the same way as LineBreak.
    ''' </summary>
    <Category("Report Output"),
    DisplayName("Build Option"),
    Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds."),
    Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor)),
    RefreshProperties(RefreshProperties.All)>
    Public Overloads Property BuildOption() As ReportBaseOutput.BuildOptions
      Get

      End Get
      Set(ByVal e As ReportBaseOutput.BuildOptions)

      End Set
    End Property

#End Region

#Region " Data Reporting "

    <DisplayName("Data Context"), Category("Report Data"),
    Description("The Data Context for the Report Container.")>
    Public Overloads Property DataContext() As ReportDataContext
      Get

      End Get
      Set(ByVal e As ReportDataContext)

      End Set
    End Property


    ''' <summary>
    ''' ContextSource chooses between the container's own DataContext and a shared context picked by
    ''' ContextName. The ReportDataContextsList converter supplies the names the grid offers for
    ''' ContextName.
    ''' </summary>
    <DisplayName("Context Source"), Category("Report Data"),
      Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")>
    Public Overloads Property ContextSource() As ReportDataSourceContext.ContextSources
      Get

      End Get
      Set(ByVal e As ReportDataSourceContext.ContextSources)

      End Set
    End Property


    <DisplayName("Context Name"), Category("Report Data"), TypeConverter(GetType(ReportDataContextsList)),
    Description("The Data Context Name for the Report Item as the Report Shared Data Context.")>
    Public Overloads Property ContextName() As String
      Get

      End Get
      Set(ByVal e As String)

      End Set
    End Property

#End Region

#End Region

#Region " Class Public Methods "

    ''' <summary>
    ''' Renders the container by handing it to the report's Reporting engine. The engine, not the
    ''' container, walks the child items.
    ''' </summary>
    Public Overridable Overloads Function ToOutput() As String
      ' If the container has not been attached with SetReport, or the report has no Reporting
      ' object, the method returns an empty string instead of throwing. For example, a container
      ' created on its own and rendered at once yields "".
      If Me.Report Is Nothing OrElse Me.Report.Reporting Is Nothing Then Return String.Empty
      ' Passing Me lets BuildItems read this container's items, header, footer and output options.
      Return Me.Report.Reporting.BuildItems(Me)
    End Function

    Public Overridable Overloads Sub Build()

    End Sub


    ''' <summary>
    ''' The base call runs first so this container records its owner before the children do. The
    ''' collection is skipped when it is Nothing, so a container with no items can still be
    ''' attached.
    ''' </summary>
    Public Overrides Sub SetReport(ByVal Owner As Report)
      MyBase.SetReport(Owner)
      If mReportItems IsNot Nothing Then mReportItems.SetReport(Owner)
    End Sub

    ''' <summary>
    ''' Only the base behaviour runs here; the parent of the child items is not changed by this
    ''' call.
    ''' </summary>
    Public Overrides Sub SetParent(ByVal Parent As ReportBase)
      MyBase.SetParent(Parent)
    End Sub

    Public Overrides Sub SetNamespace(ByVal e As String)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal contextItem As Object)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

    End Sub


    Public Overloads Function RuleToBoolean() As Boolean

    End Function

#End Region


  End Class


  ''' <summary>
  ''' Putting the Editor and TypeConverter on the class means any property declared with this type
  ''' gets the same grid editor and converter without needing its own attributes.
  ''' </summary>
  <Serializable(),
  XmlTypeAttribute(TypeName:="ReportContentFile"),
  Editor(GetType(ReportContentFileEditor), GetType(Drawing.Design.UITypeEditor)),
  TypeConverter(GetType(ReportContentFilePropertiesConverter)),
  XmlRootAttribute("ReportContentFile")>
  Public Class ReportContentFile
    Inherits ReportContentFileBase

#Region " Class Properties "

    Private mURIReportQuery As ReportURIQuery


#Region " URI File Properties "

    ''' <summary>
    ''' Pairs with ValueType on the base class, whose description names a Literal or a Query source
    ''' for the file URI.
    ''' </summary>
    <Category("Report Query"), DisplayName("URI Query"),
    Description("The Query for the File URI.")>
    Public Overloads Property URIQuery() As ReportURIQuery
      Get

      End Get
      Set(ByVal e As ReportURIQuery)

      End Set
    End Property

#End Region

#End Region

#Region " Class Public Overridable Methods "

    Public Overrides Overloads Function IsValid() As Boolean

    End Function


#Region " Equals Logic "

    Public Overloads Function Equals(ByVal e As ReportContentFile) As Boolean

    End Function

#End Region


    ''' <summary>
    ''' The parameter is optional and defaults to "", so callers may call ToURI() with no argument.
    ''' </summary>
    Public Overloads Function ToURI(Optional ByVal e As String = "") As String

    End Function

#End Region

#Region " Class Public Methods "

    Public Overrides Sub SetReport(ByVal Owner As Report)

    End Sub

    Public Overrides Sub SetParent(ByVal Parent As ReportBase)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

    End Sub

#End Region


  End Class


  ''' <summary>
  ''' Attached through the TypeConverter attribute on both ReportContentFile and
  ''' ReportContentFileBase. It overrides the four TypeConverter hooks the grid uses to test for and
  ''' perform conversion to and from other types.
  ''' </summary>
  Public Class ReportContentFilePropertiesConverter
    Inherits ReportBasePropertiesConverter

#Region " Constructors "

#End Region

#Region " Class Types "

#End Region

#Region " Class Properties "

#End Region

#Region " Class Methods "

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext,
    ByVal sourceType As System.Type) As Boolean

    End Function


    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext,
    ByVal destinationType As System.Type) As Boolean

    End Function


    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext,
    ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object


    End Function


    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext,
    ByVal culture As System.Globalization.CultureInfo, ByVal value As Object,
    ByVal destinationType As System.Type) As Object

    End Function

#End Region

  End Class

  ''' <summary>
  ''' As a UITypeEditor, GetEditStyle tells the grid which kind of edit button to show, and the grid
  ''' assigns the object that EditValue returns back to the property.
  ''' </summary>
  Public Class ReportContentFileEditor
    Inherits UITypeEditor

#Region " Constructors "

#End Region

#Region " Class Types "

#End Region

#Region " Class Properties  "

#End Region

#Region " Class Methods "


    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As _
    UITypeEditorEditStyle

    End Function


    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext,
    ByVal provider As IServiceProvider, ByVal value As Object) As Object

    End Function

#End Region

  End Class

  ''' <summary>
  ''' DefaultProperty("DataURI") makes DataURI the entry the property grid selects first for this
  ''' type.
  ''' </summary>
  <Serializable(),
  XmlRootAttribute("ReportContentFileBase"),
  XmlTypeAttribute(TypeName:="ReportContentFileBase"),
  TypeConverter(GetType(ReportContentFilePropertiesConverter)),
  DefaultProperty("DataURI")>
  Public Class ReportContentFileBase
    Inherits ReportItemBase

#Region " Class Properties "

#Region " HTML Render "

#Region " URI Sources "

    ''' <summary>
    ''' Backing store for URI. It is the string form of the file location.
    ''' </summary>
    Private mURI As String

    Private mURIBuilder As DataURIBuilder

    Private mURIValueType As URIValueTypes


    ''' <summary>
    ''' Browsable(False) hides the raw string from the grid. Because it has no XmlIgnore, it is
    ''' still saved to XML. DataURI is XmlIgnore, so this string is the form of the location that is
    ''' kept in a saved report.
    ''' </summary>
    <Browsable(False), RefreshProperties(RefreshProperties.All)>
    Public Property URI() As String
      Get
        Return mURI
      End Get
      Set(ByVal e As String)
        mURI = e
      End Set
    End Property


    ''' <summary>
    ''' The grid edits the location through ContentFilenameEditor, which uses the FileDialogFilter
    ''' value; "All files (*.*)|*.*" is one pair of label and pattern. The property is Overridable
    ''' so subclasses can offer a narrower file filter.
    ''' </summary>
    <Description("The Location of the File as a Literal URI."),
    Category("Report File"), DisplayName("URI File"), DefaultValue(True),
    XmlIgnore(), Editor(GetType(ContentFilenameEditor), GetType(Drawing.Design.UITypeEditor)),
    RefreshProperties(RefreshProperties.All), FileDialogFilter("All files (*.*)|*.*")>
    Public Overridable Property DataURI() As DataURIBuilder
      Get

      End Get
      Set(ByVal e As DataURIBuilder)

      End Set
    End Property


    ''' <summary>
    ''' Chooses how the file location is given. The base class keeps the literal URI, and
    ''' ReportContentFile adds URIQuery for the query form.
    ''' </summary>
    <Description("The URI Value Type for the File URI as either a Literal or a Query."),
    Category("Report File"), DisplayName("URI Value")>
    Public Overloads Property ValueType() As URIValueTypes
      Get

      End Get
      Set(ByVal e As URIValueTypes)

      End Set
    End Property

#End Region
#End Region

#End Region

#Region " Class Public Overridable Methods "

    Public Overridable Overloads Function IsValid() As Boolean

    End Function

#End Region

#Region " Class Public Methods "

    Public Overrides Function ToString() As String

    End Function

#End Region


  End Class

  ''' <summary>
  ''' A UITypeEditor with the same two hooks as ReportContentFileEditor, declared for the base file
  ''' type.
  ''' </summary>
  Public Class ReportContentFileBaseEditor
    Inherits UITypeEditor

#Region " Constructors "

#End Region

#Region " Class Types "

#End Region

#Region " Class Properties  "

#End Region

#Region " Class Methods "


    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As _
    UITypeEditorEditStyle

    End Function


    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext,
    ByVal provider As IServiceProvider, ByVal value As Object) As Object

    End Function

#End Region

  End Class

  ''' <summary>
  ''' A section type whose grid display goes through ReportCoverPagePropertiesConverter, which is
  ''' declared below.
  ''' </summary>
  <Serializable(),
  XmlTypeAttribute(TypeName:="ReportCoverPage"),
  XmlRootAttribute("ReportCoverPage"),
  TypeConverter(GetType(ReportCoverPagePropertiesConverter))>
  Public Class ReportCoverPage
    Inherits ReportSectionBase

#Region " Class Properties "

    Private mItemVisible As Boolean

    Private mIndexed As Boolean


   ''' <summary>
   ''' XmlIgnore together with Browsable(False) means Hidden is neither saved nor shown in the grid,
   ''' so it cannot be set from the designer for a cover page.
   ''' </summary>
   <XmlIgnore(),
    Browsable(False)>
    Public Overrides Property Hidden() As Boolean
      Get

      End Get
      Set(ByVal e As Boolean)

      End Set
    End Property

#Region " Report Cover Page "

    ''' <summary>
    ''' Lets the user choose whether the cover page is indexed.
    ''' </summary>
    <Category("Report Cover Page"),
    DisplayName("Page Indexed"),
    Description("The option to Index the Report Cover Page.")>
    Public Overloads Property PageIndexed() As Boolean
      Get

      End Get
      Set(ByVal e As Boolean)

      End Set
    End Property


    ''' <summary>
    ''' Overrides the container's item list only to change its grid attributes. It is shown under
    ''' "Report Cover Page", and Title names the collection editor's caption.
    ''' </summary>
    <Category("Report Cover Page"),
    DisplayName("Report Items"),
   Description("The list of Report Items for the Report Cover Page."),
   Title("Report Cover Page"),
   Browsable(True)>
    Public Overrides Overloads Property ReportItems() As ReportItems
      Get

      End Get

      Set(ByVal e As ReportItems)

      End Set
    End Property

#End Region

#End Region

  End Class

  ''' <summary>
  ''' Plays the same conversion role for ReportCoverPage that ReportContentFilePropertiesConverter
  ''' plays for file items.
  ''' </summary>
  Public Class ReportCoverPagePropertiesConverter
    Inherits ReportBasePropertiesConverter

#Region " Constructors "

#End Region

#Region " Class Types "

#End Region

#Region " Class Properties "

#End Region

#Region " Class Methods "

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext,
    ByVal sourceType As System.Type) As Boolean

    End Function


    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext,
    ByVal destinationType As System.Type) As Boolean

    End Function


    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext,
    ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object


    End Function


    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext,
    ByVal culture As System.Globalization.CultureInfo, ByVal value As Object,
    ByVal destinationType As System.Type) As Object

    End Function

#End Region

  End Class

  ''' <summary>
  ''' Uses the same two UITypeEditor hooks as the other editors in this document, here for cover
  ''' pages.
  ''' </summary>
  Public Class ReportCoverPageEditor
    Inherits UITypeEditor

#Region " Constructors "

#End Region

#Region " Class Types "

#End Region

#Region " Class Properties  "

#End Region

#Region " Class Methods "


    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As _
    UITypeEditorEditStyle

    End Function


    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext,
    ByVal provider As IServiceProvider, ByVal value As Object) As Object

    End Function

#End Region

  End Class

  ''' <summary>
  ''' Adds nothing to ReportContentFile except a DataURI override. Its class-level attributes send
  ''' editing through ReportCSSFileEditor and ReportCSSFilePropertiesConverter.
  ''' </summary>
  <Serializable(),
  XmlTypeAttribute(TypeName:="ReportCSSFile"),
  XmlRootAttribute("ReportCSSFile"),
  Editor(GetType(ReportCSSFileEditor), GetType(Drawing.Design.UITypeEditor)),
  TypeConverter(GetType(ReportCSSFilePropertiesConverter))>
  Public Class ReportCSSFile
    Inherits ReportContentFile

#Region " Class Properties "

#Region " HTML Render "

#Region " URI Sources "

    ''' <summary>
    ''' The filter string holds two label and pattern pairs separated by "|". CSS files are offered
    ''' first and all files second, so the dialog opens filtered to *.css but still lets the user
    ''' pick any file.
    ''' </summary>
    <Description("The Location of the File as a Literal URI."),
    Category("Report File"), DisplayName("URI File"), DefaultValue(True),
    Editor(GetType(ContentFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("CSS files (*.css)|*.css|All files (*.*)|*.*"),
    XmlIgnore()>
    Public Overrides Property DataURI() As DataURIBuilder
      Get

      End Get
      Set(ByVal e As DataURIBuilder)

      End Set
    End Property


#End Region
#End Region

#End Region

#Region " Class Public Methods "

#End Region


  End Class

End Namespace
