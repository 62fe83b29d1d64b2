' Models one data output's settings as a serializable object edited in a property grid: file
' exports of the result data as XML, XSD, JSON, CSV, XLSX, RSS and HTML/PDF, migration of that
' data into a destination data source, and identity, user-name and time-stamp columns.
' Component-model attributes set each property's group, caption, help text, read-only state,
' visibility and pop-up editor. XmlSerialization attributes set whether a property is written as
' an XML attribute, written as an element under another name, or skipped. Most export formats pair
' an enable flag with a save option (fixed file name or auto-named file in a directory) and a
' location picked through a save-file dialog. ID, GUID and the row-data hooks override members of
' EngineDataClassBase.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataAssetEngine
#Region "Data Output"
    ''' <summary>
    ''' Serializable allows runtime serialization of the instance, and
    ''' DefaultPropertyAttribute("ID") makes a property grid select the ID row first when a
    ''' DataOutput is shown.
    ''' </summary>
    <Serializable(), DefaultPropertyAttribute("ID")>
    Public Class DataOutput : Inherits MIROVAN.DataEngine.Core.EngineDataClassBase
#Region "Class Methods"
        ''' <summary>
        ''' Backing fields follow the property names one for one, with a leading underscore; a new
        ''' setting therefore needs a field, a property and its attributes added together.
        ''' </summary>
        Private _DataFolderGUID As String
        Private _OutputName As String
        Private _Description As String
        Private _Reference As String
        Private _Notes As String
        Private _SaveResultXML As Boolean
        Private _SaveResultXSD As Boolean
        ''' <summary>
        ''' The Option fields use DataQuery.SaveResultOptions and the location fields hold a file
        ''' name or a path, matching the choice described on the Option properties.
        ''' </summary>
        Private _SaveResultXMLOption As DataQuery.SaveResultOptions
        Private _SaveResultXMLLocation As String
        Private _SaveResultJSon As Boolean
        Private _SaveResultJSonOption As DataQuery.SaveResultOptions
        Private _SaveResultJSonLocation As String
        Private _SaveResultCSV As Boolean
        Private _SaveResultCSVOption As DataQuery.SaveResultOptions
        Private _SaveResultCSVLocation As String
        Private _SaveResultCSVTableName As String
        Private _SaveRSSFeed As Boolean
        Private _SaveRSSFeedWithXSLT As Boolean
        Private _SaveRSSFeedOption As DataQuery.SaveResultOptions
        Private _SaveRSSFeedLocation As String
        Private _SaveResultXLSX As Boolean
        Private _SaveResultXLSXOption As DataQuery.SaveResultOptions
        Private _SaveResultXLSXLocation As String
        Private _SaveHTMLReport As Boolean
        Private _SaveHTMLReportOption As DataQuery.SaveResultOptions
        Private _SaveHTMLReportLocation As String
        Private _SaveHTMLReportToPDF As Boolean
        Private _DataMigrationEnabled As Boolean
        ''' <summary>
        ''' Destination instance and destination type come from two different enums:
        ''' DataQuery.DataSourceInstances and the Core DataSourceTypes.
        ''' </summary>
        Private _DataDestinationInstance As DataQuery.DataSourceInstances
        Private _DataDestinationType As MIROVAN.DataEngine.Core.DataSourceTypes
        Private _EncryptDataDestinationConnectionString As Boolean
        Private _DataDestinationConnectionString As String
        Private _DataDestinationConnectionGUID As String
        Private _DataDestinationTableName As String
        Private _GUID As String
        Private _EnableDataMigrationWarning As Boolean
        Private _EnableDataMigrationLog As Boolean
        Private _CreatedBy As String
        Private _ModifiedBy As String
        Private _CreatedDate As Date
        Private _ModifiedDate As Date
#End Region
#Region "Class Management"
#Region "Constructors"
        ''' <summary>
        ''' The constructor overloads differ only in parameter type, so VB overload resolution picks
        ''' them by argument: a String selects ConnectionText, a DataSet selects DataSet, an Integer
        ''' selects InputID and a Guid selects InputGUID. The parameterless form is also the one
        ''' XmlSerializer needs to create the object.
        ''' </summary>
        Public Sub New()

        End Sub
        Public Sub New(ByVal ConnectionText As String)

        End Sub
        Public Sub New(ByVal DataSet As DataSet)

        End Sub
        Public Sub New(ByVal InputID As Integer)

        End Sub
        Public Sub New(ByVal InputGUID As Guid)

        End Sub
#End Region
#Region "Input / Output GUIDs"
        ''' <summary>
        ''' Browsable(False) hides this row from the property grid. It is a public read/write
        ''' property without XmlIgnore, so XmlSerializer still writes it as a child element.
        ''' </summary>
        <Browsable(False)>
        Public Property DataFolderGUID() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#End Region
#Region "Column Properties"
#Region "ID"
        ''' <summary>
        ''' ReadOnly(True) shows ID in the grid but blocks editing there. XmlAttributeAttribute
        ''' writes it as an attribute of the DataOutput element instead of a child element.
        ''' Overrides replaces the base-class ID, so base code reading ID gets this getter's value.
        ''' </summary>
        <Browsable(True),
        [ReadOnly](True),
        Category("Data Output"),
        DisplayName("ID"),
        Description("The ID of the Data Output."),
        XmlAttributeAttribute()>
        Public Overrides Property ID() As Integer
            Get
                Return 0
            End Get
            Set(ByVal value As Integer)

            End Set
        End Property
#End Region
#Region "GUID"
        ''' <summary>
        ''' Same grid and XML treatment as ID: visible, not editable in the grid, and serialized as
        ''' an XML attribute. It overrides the base-class GUID property.
        ''' </summary>
        <Browsable(True),
        [ReadOnly](True),
        Category("Data Output"),
        DisplayName("GUID"),
        Description("The GUID of the Data Output."),
        XmlAttributeAttribute()>
        Public Overrides Property GUID() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
#End Region
#Region "Output Name"
        ''' <summary>
        ''' DisplayName shortens the grid caption to "Name", while XML output still uses the
        ''' property name OutputName.
        ''' </summary>
        <Category("Data Output"),
        Description("The Name of the Data Output."),
        DisplayName("Name")>
        Public Property OutputName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
#End Region
#Region "Description"
        ''' <summary>
        ''' The Editor attribute opens UtilityLibrary.MultiLineTextEditor as a UITypeEditor
        ''' drop-down, so the value can span several lines. This property also carries
        ''' UtilityLibrary.MaxLength(255), which Notes does not.
        ''' </summary>
        <Category("Data Output"),
        Description("The Description of the Data Output."),
        Editor(GetType(UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)),
        UtilityLibrary.MaxLength(255)>
        Public Property Description() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
#End Region
#Region "Reference"
        ''' <summary>
        ''' Without a DisplayName attribute, the grid caption falls back to the property name
        ''' "Reference".
        ''' </summary>
        <Category("Data Output"),
        Description("The Reference for the Data Output.")>
        Public Property Reference() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
#End Region
#Region "Notes"
        ''' <summary>
        ''' Uses the same multi-line editor as Description but has no MaxLength attribute.
        ''' </summary>
        <Category("Data Output"),
        Description("The Notes for the Data Output."),
        Editor(GetType(UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Notes() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
#End Region
#Region "XML"
#Region "Save Result XML"
        ''' <summary>
        ''' Each export format has its own Category string ("Data Output XML", "Data Output JSon"
        ''' and so on). In categorized view the grid groups the rows under those headings and sorts
        ''' the headings alphabetically, not in source order.
        ''' </summary>
        <Category("Data Output XML"),
        Description("Enables the Option to Save the Result Data to an XML File."),
        DisplayName("Save Result XML")>
        Public Property SaveResultXML() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save Result XSD"
        ''' <summary>
        ''' Grouped with the XML settings, but this property has no Option or Location of its own.
        ''' </summary>
        <Category("Data Output XML"),
        Description("Enables the Option to Save the Result Data Schema to an XSD File."),
        DisplayName("Save Result XSD")>
        Public Property SaveResultXSD() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save Result XML Option"
        ''' <summary>
        ''' When Nothing is returned from an enum-typed property, VB converts it to the enum's zero
        ''' value, so this getter yields whichever SaveResultOptions member equals 0.
        ''' </summary>
        <Category("Data Output XML"),
        Description("The Save Result Option to Save the Result Data to a XML File with a fixed File Name or a Directory with Auto File Name."),
        DisplayName("Save Result XML Option")>
        Public Property SaveResultXMLOption() As DataQuery.SaveResultOptions
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataQuery.SaveResultOptions)
            End Set
        End Property
#End Region
#Region "Save Result XML Location"
        ''' <summary>
        ''' UIFilenameEditor is the grid's editor for this string. SaveFile marks the dialog as a
        ''' save dialog, and FileDialogFilter uses the FileDialog "label|pattern" format: this
        ''' string splits at the pipes into four parts, giving two entries, XML files (*.xml) and
        ''' All files (*.*).
        ''' </summary>
        <Category("Data Output XML"),
        Description("The Location of the File Name or Path to Save the XML Result Data."),
        Editor(GetType(DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        DataURIHelper.SaveFile(),
        DataURIHelper.FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"),
        DisplayName("Save Result XML Location")>
        Public Property SaveResultXMLLocation() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#End Region
#Region "JSon / JavaScript"
#Region "Save Result JSon"
        ''' <summary>
        ''' JSON settings repeat the XML pattern of enable flag, save option and location, without a
        ''' schema flag.
        ''' </summary>
        <Category("Data Output JSon"),
        Description("Enables the Option to Save the Result Data to a JSon File."),
        DisplayName("Save Result JSon")>
        Public Property SaveResultJSon() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save Result JSon Option"
        <Category("Data Output JSon"),
        Description("The Save Result Option to Save the Result Data to a JSon File with a fixed File Name or a Directory with Auto File Name."),
        DisplayName("Save Result JSon Option")>
        Public Property SaveResultJSonOption() As DataQuery.SaveResultOptions
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataQuery.SaveResultOptions)
            End Set
        End Property
#End Region
#Region "Save Result JSon Location"
        ''' <summary>
        ''' The filter string splits into the entries "JSon files (*.json)" and "All files (*.*)",
        ''' so the dialog offers .json first.
        ''' </summary>
        <Category("Data Output JSon"),
        Description("The Location of the File Name or Path to Save the JSon Result Data."),
        Editor(GetType(DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        DataURIHelper.SaveFile(),
        DataURIHelper.FileDialogFilter("JSon files (*.json)|*.json|All files (*.*)|*.*"),
        DisplayName("Save Result JSon Location")>
        Public Property SaveResultJSonLocation() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region

#End Region
#Region "CSV"
#Region "Save Result CSV"
        ''' <summary>
        ''' The CSV group has a fourth setting beyond the usual three: a table name.
        ''' </summary>
        <Category("Data Output CSV"),
        Description("Enables the Option to Save the Result Data to a CSV File."),
        DisplayName("Save Result CSV")>
        Public Property SaveResultCSV() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save Result CSV Table Name"
        ''' <summary>
        ''' This string is typed directly in the grid, with no custom editor, unlike the location
        ''' properties.
        ''' </summary>
        <Category("Data Output CSV"),
        Description("The Table Name for CSV Result Data."),
        DisplayName("Save Result CSV Table Name")>
        Public Property SaveResultCSVTableName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
#End Region
#Region "Save Result CSV Option"
        <Category("Data Output CSV"),
        Description("The Save Result Option to Save the Result Data to a CSV File with a fixed File Name or a Directory with Auto File Name."),
        DisplayName("Save Result CSV Option")>
        Public Property SaveResultCSVOption() As DataQuery.SaveResultOptions
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataQuery.SaveResultOptions)
            End Set
        End Property
#End Region
#Region "Save Result CSV Location"
        ''' <summary>
        ''' Uses the same save-file editor pattern as the other locations, with the filter limited
        ''' to *.csv or *.*.
        ''' </summary>
        <Category("Data Output CSV"),
        Description("The Location of the File Name or Path to Save the CSV Result Data."),
        Editor(GetType(DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        DataURIHelper.SaveFile(),
        DataURIHelper.FileDialogFilter("CSV files (*.csv)|*.csv|All files (*.*)|*.*"),
        DisplayName("Save Result CSV")>
        Public Property SaveResultCSVLocation() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#End Region
#Region "XLSX"
#Region "Save Result XLSX"
        ''' <summary>
        ''' XLSX settings use the same three-property pattern as XML and JSON.
        ''' </summary>
        <Category("Data Output XLSX"),
        Description("Enables the Option to Save the Result Data to a XLSX File."),
        DisplayName("Save Result XLSX")>
        Public Property SaveResultXLSX() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save Result XLSX Option"
        <Category("Data Output XLSX"),
        Description("The Save Result Option to Save the Result Data to a XLSX File with a fixed File Name or a Directory with Auto File Name."),
        DisplayName("Save Result XLSX Option")>
        Public Property SaveResultXLSXOption() As DataQuery.SaveResultOptions
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataQuery.SaveResultOptions)
            End Set
        End Property
#End Region
#Region "Save Result XLSX Location"
        ''' <summary>
        ''' The dialog filter offers *.xlsx and *.*.
        ''' </summary>
        <Category("Data Output XLSX"),
        Description("The Location of the File Name or Path to Save the XLSX / XLSX Result Data."),
        Editor(GetType(DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        DataURIHelper.SaveFile(),
        DataURIHelper.FileDialogFilter("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*"),
        DisplayName("Save Result XLSX Location")>
        Public Property SaveResultXLSXLocation() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#End Region
#Region "RSS"
#Region "Save RSS XML"
        ''' <summary>
        ''' RSS settings have two flags. SaveRSSFeed turns the feed on, and SaveRSSFeedWithXSLT is a
        ''' separate flag for the transform.
        ''' </summary>
        <Category("Data Output RSS"),
        Description("Enables the Option to Save an RSS Feed for the Result Data"),
        DisplayName("Save RSS Feed")>
        Public Property SaveRSSFeed() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save RSS with XSLT"
        ''' <summary>
        ''' This flag belongs to the "Data Output RSS" category, so it appears next to SaveRSSFeed
        ''' in categorized view.
        ''' </summary>
        <Category("Data Output RSS"),
        Description("Enables the Option to Save the RSS Feed with a default XSL Transform thus formatting the Feed."),
        DisplayName("Save RSS Feed with XSLT")>
        Public Property SaveRSSFeedWithXSLT() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save RSS Option"
        ''' <summary>
        ''' Uses the same SaveResultOptions enum as the result files, so RSS output makes the same
        ''' fixed-name or directory choice.
        ''' </summary>
        <Category("Data Output RSS"),
        Description("The Save RSS Feed Option to Save with a fixed File Name or to a Directory with Auto File Name."),
        DisplayName("Save RSS Feed Option")>
        Public Property SaveRSSFeedOption() As DataQuery.SaveResultOptions
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataQuery.SaveResultOptions)
            End Set
        End Property
#End Region
#Region "Save RSS Location"
        ''' <summary>
        ''' The dialog filter offers *.rss and *.*.
        ''' </summary>
        <Category("Data Output RSS"),
        Description("Location of the File Name or Path to Save the RSS Feed."),
        Editor(GetType(DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        DataURIHelper.SaveFile(),
        DataURIHelper.FileDialogFilter("RSS files (*.rss)|*.rss|All files (*.*)|*.*"),
        DisplayName("Save RSS Feed Location")>
        Public Property SaveRSSFeedLocation() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#End Region
#Region "HTML"
#Region "Save HTML Report"
        ''' <summary>
        ''' HTML settings share one category with the PDF flag, so the PDF option appears inside the
        ''' HTML group and not as a format of its own.
        ''' </summary>
        <Category("Data Output HTML"),
        Description("Enables the Option to Save the HTML Report."),
        DisplayName("Save HTML Report")>
        Public Property SaveHTMLReport() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Save HTML Report Option"
        <Category("Data Output HTML"),
        Description("The Save HTML Report Option to Save with a fixed File Name or to a Directory with Auto File Name."),
        DisplayName("Save HTML Report Option")>
        Public Property SaveHTMLReportOption() As DataQuery.SaveResultOptions
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataQuery.SaveResultOptions)
            End Set
        End Property
#End Region
#Region "Save HTML Report Location"
        ''' <summary>
        ''' The dialog filter offers *.html and *.*.
        ''' </summary>
        <Category("Data Output HTML"),
        Description("Location of the File Name or Path to Save the HTML Report."),
        Editor(GetType(DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        DataURIHelper.SaveFile(),
        DataURIHelper.FileDialogFilter("HTML files (*.html)|*.html|All files (*.*)|*.*"),
        DisplayName("Save HTML Report Location")>
        Public Property SaveHTMLReportLocation() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#Region "Save PDF Report"
        ''' <summary>
        ''' The property name says ToPDF, but the grid caption is "Save PDF Report". XML output uses
        ''' the property name SaveHTMLReportToPDF.
        ''' </summary>
        <Category("Data Output HTML"),
        Description("Enables the Option to Save a PDF copy of the HTML Report for the Result Data."),
        DisplayName("Save PDF Report")>
        Public Property SaveHTMLReportToPDF() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#End Region
#Region "Data Migration"
#Region "Data Migration Enabled"
        ''' <summary>
        ''' Every property from here through EnableDataMigrationLog shares the "Data Migration"
        ''' category. DisplayName gives short captions such as "Enabled" that only make sense under
        ''' that heading.
        ''' </summary>
        <Category("Data Migration"),
        Description("Enables or Disables the option to Migrate Result Data to another Data Source."),
        DisplayName("Enabled")>
        Public Property DataMigrationEnabled() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Data Output Instance"
        ''' <summary>
        ''' The type is DataQuery.DataSourceInstances. Return Nothing gives that enum's zero member.
        ''' </summary>
        <Category("Data Migration"),
        Description("Gets or sets the Data Destination Instance for Migration."),
        DisplayName("Destination Instance")>
        Public Property DataDestinationInstance() As DataQuery.DataSourceInstances
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataQuery.DataSourceInstances)
            End Set
        End Property
#End Region
#Region "Data Output Type"
        ''' <summary>
        ''' The type is fully qualified as MIROVAN.DataEngine.Core.DataSourceTypes, the same enum
        ''' the backing field uses.
        ''' </summary>
        <Category("Data Migration"),
        Description("Gets or sets the Data Destination Type."),
        DisplayName("Destination Type")>
        Public Property DataDestinationType() As MIROVAN.DataEngine.Core.DataSourceTypes
            Get
                Return Nothing
            End Get
            Set(ByVal value As MIROVAN.DataEngine.Core.DataSourceTypes)
            End Set
        End Property
#End Region
#Region "Encrypt Data Destination Connection String"
        ''' <summary>
        ''' Plain Boolean flag shown as "Encrypt Connection String" in the grid.
        ''' </summary>
        <Category("Data Migration"),
        Description("Gets or sets the option to Encrypt the Connection String for Security."),
        DisplayName("Encrypt Connection String")>
        Public Property EncryptDataDestinationConnectionString() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Data Output Connection String"
        ''' <summary>
        ''' XmlIgnore keeps this grid-visible, multi-line-edited property out of XML output.
        ''' DestinationConnectionText is the property that carries the value into serialized XML.
        ''' </summary>
        <Category("Data Migration"),
        Description("Gets or sets the Connection String associated with the Data Destination."),
        Editor(GetType(UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)),
        DisplayName("Connection String"),
        XmlIgnore>
        Public Property DataDestinationConnectionString() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#Region "Data Destination Connection Text"
        ''' <summary>
        ''' Hidden from the grid by Browsable(False), but serialized under the element name
        ''' "DataDestinationConnectionString". The visible property of that name is XmlIgnore'd, so
        ''' only one element with that name exists in the type's XML scope; XmlSerializer rejects
        ''' two members mapped to the same element name.
        ''' </summary>
        <Browsable(False),
        XmlElementAttribute("DataDestinationConnectionString")>
        Public Property DestinationConnectionText() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#Region "Data Output Folder GUID"
        ''' <summary>
        ''' Hidden from the grid; as a public read/write property without XmlIgnore, it is still
        ''' written to XML as its own element.
        ''' </summary>
        <Browsable(False)>
        Public Property DataDestinationConnectionGUID() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#Region "Data Output Table Name"
        ''' <summary>
        ''' Free-text table name typed directly in the grid.
        ''' </summary>
        <Category("Data Migration"),
        Description("Gets or sets the Data Table Name used for mapping the Result Data in the Migration."),
        DisplayName("Destination Table Name")>
        Public Property DataDestinationTableName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#Region "Show Migration Warning"
        ''' <summary>
        ''' Boolean flag shown as "Display Warning" under Data Migration.
        ''' </summary>
        <Category("Data Migration"),
        Description("Gets or sets the option to display a Warning Dialog before attempting Data Migration."),
        DisplayName("Display Warning")>
        Public Property EnableDataMigrationWarning() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#Region "Data Migration Log"
        ''' <summary>
        ''' Boolean flag shown as "Enable Log" under Data Migration.
        ''' </summary>
        <Category("Data Migration"),
        Description("Gets or sets the option to Enable the Data Execution Log for the Data Migration."),
        DisplayName("Enable Log")>
        Public Property EnableDataMigrationLog() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region
#End Region
#Region "User Names"
        ''' <summary>
        ''' ReadOnly(True) only blocks editing in the property grid. XmlSerializer ignores that
        ''' attribute, so CreatedBy is still read and written in XML.
        ''' </summary>
        <Category("User Names"),
        Description("The User Name of the Creator."),
        DisplayName("Created By"),
        [ReadOnly](True)>
        Public Property CreatedBy() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Same read-only-in-grid, still-serialized treatment as CreatedBy.
        ''' </summary>
        <Category("User Names"),
        Description("The User Name of the Modifier."),
        DisplayName("Modified By"),
        [ReadOnly](True)>
        Public Property ModifiedBy() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
#End Region
#Region "Time Stamps"
        ''' <summary>
        ''' Return Nothing from a Date property yields Date's default, midnight on 1 January of year
        ''' 1, not a null value. Code comparing against this must test for that default.
        ''' </summary>
        <Category("Time Stamps"),
        Description("The Date the Item was Created."),
        DisplayName("Created Date"),
        [ReadOnly](True)>
        Public Property CreatedDate() As Date
            Get
                Return Nothing
            End Get
            Set(ByVal value As Date)
            End Set
        End Property

        ''' <summary>
        ''' ModifiedDate gets the same Date default as CreatedDate, and the same read-only-in-grid,
        ''' still-serialized treatment.
        ''' </summary>
        <Category("Time Stamps"),
        Description("The Date the Item was Modified."),
        DisplayName("Modified Date"),
        [ReadOnly](True)>
        Public Property ModifiedDate() As Date
            Get
                Return Nothing
            End Get
            Set(ByVal value As Date)
            End Set
        End Property
#End Region
#End Region
#Region "Methods"
        ''' <summary>
        ''' Overrides a row-data hook declared by EngineDataClassBase. Any call the base class makes
        ''' to it on a DataOutput instance dispatches to this override.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()
        End Sub

        ''' <summary>
        ''' Partner override to GetRowDataItems; changing one of the pair usually means checking the
        ''' other against the same set of fields.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()
        End Sub

        ''' <summary>
        ''' Private, so only members of DataOutput can call it. Its String result goes back to the
        ''' caller inside this class.
        ''' </summary>
        Private Function GetOutputText() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Private, with no parameters or return value; callers in this class use it only for its
        ''' effect on instance state.
        ''' </summary>
        Private Sub ResetOutput()
        End Sub
#End Region
    End Class
#End Region
End Namespace
