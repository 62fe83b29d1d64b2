Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports MIROVAN.DataReportEngine.HTML


Namespace DataReportEngine

    ''' <summary>
    ''' Report DataSheeting creates Data Sheet collection of the Report Data Sheets
    ''' </summary>

    <XmlRoot("ReportDataSheeting")>
    <XmlType(TypeName:="ReportDataSheeting")>
    <Serializable()>
    Public Class ReportDataSheeting
        Inherits ReportBaseTable

#Region "Class Constructor"

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to read the ReportDataSheeting
        ''' element. Because there are no initializers, ContentFile, Expressions, Fields and
        ''' DataContext start as Nothing, and the string properties start as Nothing. FileFormat
        ''' starts at RGF (0) and ContextSource at its zero value. Editor and FileURI are XmlIgnore,
        ''' so XmlSerializer never restores them from XML.
        ''' </summary>
        Public Sub New()


        End Sub

#End Region


#Region "Public Object Propeties"


        '-----------------------------------------------------------------------
        ' Report Data Sheet Expressions and Fields
        '-----------------------------------------------------------------------

#Region "Report Data Sheet Expressions and Fields"


        ''' <summary>
        ''' The Data Sheeting Editor Item
        ''' </summary>
        ''' <value>Type ReportDataSheeting</value>
        ''' <returns>Object Property ReportDataSheeting</returns>
        ''' <remarks>Data Sheeting Editor Item for storing the current Report Item Constructor</remarks>

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        <System.ComponentModel.Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> _
        <Category("Report Item")> _
        <Description("The Report Properties Page Editor for the Report Item.")> _
        <DisplayName("Editor")> _
        Public Property Editor() As ReportDataSheeting

        ''' <summary>
        ''' The Report Data Sheet Content File
        ''' </summary>
        ''' <value>Type ReportDataSheetFile</value>
        ''' <returns>Object Property ReportDataSheetFile</returns>
        ''' <remarks>Usually using U for Underline to differentiate the Content File from the Content Data Sheet</remarks>

        <System.ComponentModel.Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor))> _
        <Category("Report Data")> _
        <Description("The Location and Source of the Report Data Sheet File as specified by a URI.")> _
        <DisplayName("File")> _
        <FileDialogFilter("RGF files (*.rgf)|*.rgf|XLSX files (*.xlsx)|*.xlsx|CSV files (*.csv)|*.csv|All files (*.*)|*.*")>
        Public Property ContentFile() As ReportDataSheetFile

        ''' <summary>
        ''' The Report Data Sheet File Format
        ''' </summary>
        ''' <value>Enumeration Report Data Sheet FileType</value>
        ''' <returns>Object Property ReportDataSheeting.FileFormats</returns>
        ''' <remarks>Select between RGF, XLSX, or CSV</remarks>

        <Category("Report Data")> _
        <Description("The Report Data Sheet File Format.")> _
        <DisplayName("File Format")> _
        Public Property FileFormat() As FileFormats

        ''' <summary>
        ''' The Report Namespace for the Report DataSheeting Item
        ''' </summary>
        ''' <value>Type String</value>
        ''' <returns>Object Property String</returns>
        ''' <remarks>Select from the list of Report Namespaces specified within the Home Editor</remarks>

        <Category("Report Data")> _
        <Description("The Report Item Namespace.")> _
        <TypeConverter(GetType(ReportDataNamespacesList))> _
        <DisplayName("Namespace")> _
        Public Property [Namespace]() As String

        ''' <summary>
        ''' The Report Item Data Context Item
        ''' </summary>
        ''' <value>Type ReportDataContext</value>
        ''' <returns>Object Property ReportDataContext</returns>
        ''' <remarks>Local ReportDataContext related to the Report Data Table Item</remarks>

        <Category("Report Data")> _
        <Description("The Data Context for the Report Data Sheet.")> _
        <DisplayName("Data Context")> _
        Public Property DataContext() As ReportDataContext

        ''' <summary>
        ''' The Report Item Data Context Source Item
        ''' </summary>
        ''' <value>Type ReportDataSourceContext.ContextSources </value>
        ''' <returns>Object Property ContextSources</returns>
        ''' <remarks>Select from either the Local DataContext or the Report ShareContexts</remarks>

        <Category("Report Data")> _
        <Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")> _
        <DisplayName("Context Source")> _
        Public Property ContextSource() As ReportDataSourceContext.ContextSources

        ''' <summary>
        ''' The Report Item Data Context Name as the Reported Shared Context
        ''' </summary>
        ''' <value>Type String</value>
        ''' <returns>Object Property String</returns>
        ''' <remarks>Only available when the Report Item Data Context Source is the Report Shared Context</remarks>

        <Category("Report Data")> _
        <Description("The Data Context Name for the Report Item as the Report Shared Data Context.")> _
        <TypeConverter(GetType(ReportDataContextsList))> _
        <DisplayName("Context Name")> _
        Public Property ContextName() As String


        ''' <summary>
        ''' The Report Data Sheet Name assigned to the Expression Name
        ''' </summary>
        ''' <value>Type String</value>
        ''' <returns>Object Property String</returns>
        ''' <remarks>This property is to simplify XMLExpressions and file Excel relations</remarks>

        <Category("Report Data")> _
        <Description("The Report Data Sheet Name.")> _
        <DisplayName("Sheet Name")> _
        Public Property SheetName() As String


        ''' <summary>
        ''' The Report Data Sheet Expressions
        ''' </summary>
        ''' <value>Type ReportExpressionItems</value>
        ''' <returns>Object Property ReportExpressionItems</returns>
        ''' <remarks>Algebraic and Data Expressions Program for the Report Data Sheet</remarks>

        <Title("Report Expressions")> _
        <ItemName("ReportExpression")> _
        <Category("Report Data")> _
        <Description("The list of Report Expressions for the Report Data Sheet.")> _
        <DisplayName("Expressions")> _
        Public Property Expressions() As ReportExpressionItems

        ''' <summary>
        ''' The Report Data Sheet Fields
        ''' </summary>
        ''' <value>Type ReportFieldings Items</value>
        ''' <returns>Object Property ReportFieldings</returns>
        ''' <remarks>Read-only Fields defined in the Content Report Data Sheets</remarks>

        <Title("Report Fields")> _
        <ItemName("ReportField")> _
        <Category("Report Data")> _
        <Description("The list of Report Fields for the Report Data Sheet.")> _
        <DisplayName("Fields")> _
        Public Property Fields() As ReportFieldings

#End Region


        '-----------------------------------------------------------------------
        ' Report Data Table Output Properties
        '-----------------------------------------------------------------------

#Region "Report Data Table Output Properties"

        ''' <summary>
        ''' The Report Expression Build Option to include the Data Table for the HTML and PDF Outputs
        ''' </summary>
        ''' <value>Enumeration Report BuildOptions</value>
        ''' <returns>Object Property BuildOptions</returns>
        ''' <remarks>This property is used when the Report Expression is used in both the HTML and PDF Outputs and needs to Include or Exclude from one or both Builds. 
        ''' If this Property were to Exclude the PDF Output of the DataSheeting, any Expressions deferring to the the PDF version will be Empty.</remarks>

        <System.ComponentModel.RefreshProperties(RefreshProperties.All)> _
        <Category("Report Output")> _
        <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")> _
        <DisplayName("Build Option")> _
        <System.ComponentModel.Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))>
        Public Overloads Property BuildOption() As ReportBaseOutput.BuildOptions

        ''' <summary>
        ''' The Report Data Sheet Line Break Output for Text Obects
        ''' </summary>
        ''' <value>Enumeration HTML.LineBreaks</value>
        ''' <returns>Object Property LineBreaks</returns>

        <System.ComponentModel.RefreshProperties(RefreshProperties.All)> _
        <Category("Report Output")> _
        <Description("The Line Break option for the Report Item.")> _
        <DisplayName("Line Break")> _
        <System.ComponentModel.Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))>
        Public Overloads Property LineBreak() As MIROVAN.DataReportEngine.HTML.LineBreaks


#End Region


#End Region


#Region "Public Object New Properties"

        '-----------------------------------------------------------------------
        ' Report DataSheeting Base Properties
        '-----------------------------------------------------------------------

#Region "Report DataSheeting Base Properties"

        ''' <summary>
        ''' (Read-Only) The Report DataSheeting Base Report URI
        ''' </summary>
        ''' <returns>Property String</returns>

        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property FileURI() As String
            Get

            End Get
        End Property

#End Region

#End Region


#Region "Public Methods"


        ''' <summary>
        ''' Load the External Report Data Sheet under the Location URI
        ''' </summary>

        Public Sub LoadFile()


        End Sub


        ''' <summary>
        ''' Convert the Documentation Object to HTML or PDF Data
        ''' </summary>
        ''' <returns>Type String</returns>

        Public Function ToOutput() As String


        End Function


        ''' <summary>
        ''' Build the Documentation Object to the Report Source
        ''' </summary>

        Public Sub Build()


        End Sub


#End Region


#Region "Report Item Methods"

        ''' <summary>
        ''' Sets the Report Object for the Expression Report
        ''' </summary>
        ''' <param name="e">Report Object</param>

        Public Overrides Sub SetReport(Owner As Report)

            ' Report assignment is left to ReportBaseTable. ContentFile, Expressions, Fields and
            ' DataContext are not touched here. ReportDataSheet overrides this again and forwards
            ' here, so a call on a sheet passes through both levels unchanged.
            MyBase.SetReport(Owner)

        End Sub

        ''' <summary>
        ''' Sets the Parent Object for the Expression Report
        ''' </summary>
        ''' <param name="e">Parent Object</param>

        Public Overrides Sub SetParent(Parent As ReportBase)

            ' Forwards the parent to ReportBaseTable as given. As with SetReport, a call on
            ' ReportDataSheet arrives here first and adds nothing on the way.
            MyBase.SetParent(Parent)

        End Sub

        ''' <summary>
        ''' Sets the Report Object and Parent Object for the Report Items or Collection Objects
        ''' </summary>
        ''' <param name="e">The Report Object</param>
        ''' <param name="p">The Parent Object for the Report Item</param>
        ''' <remarks>This Method is usually called from the parent Object</remarks>

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

            ' This overload has no item argument; e and p reach the base exactly as passed.
            MyBase.SetItem(Owner, Parent)

        End Sub


        ''' <summary>
        ''' Sets the Report Object and Parent Object for the Report Items or Collection Objects
        ''' </summary>
        ''' <param name="e">The Report Object</param>
        ''' <param name="p">The Parent Object for the Report Item</param>
        ''' <param name="s">The Report Item or Collection Item</param>
        ''' <remarks>This Method is usually called from the parent Object</remarks>

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)

            ' s goes to the base untouched, so the base alone decides which kinds of item it
            ' accepts.
            MyBase.SetItem(Owner, Parent, contextItem)

        End Sub


        ''' <summary>
        ''' The String Builder for the Report DataSheeting Base Item
        ''' </summary>
        ''' <returns>Type String</returns>

        Public Overrides Function ToString() As String


        End Function

#End Region


        ''' <summary>
        ''' Report DataSheet File Formats
        ''' </summary>

        Public Enum FileFormats
            ''' <summary>
            ''' The values are fixed explicitly. 0 is what an unset FileFormat holds, so RGF is the
            ''' default format. XmlSerializer writes the member name, so renaming a member breaks
            ''' saved reports. Renumbering changes what an unset or binary-serialized value means.
            ''' The order matches the FileDialogFilter entries on ContentFile: RGF, XLSX, CSV.
            ''' </summary>
            RGF = 0
            XLSX = 1
            ''' <summary>
            ''' This is the last member. A new format added after it should take the next free
            ''' number, 3, so that stored values of 0 to 2 keep their meaning.
            ''' </summary>
            CSV = 2
        End Enum

    End Class

End Namespace
