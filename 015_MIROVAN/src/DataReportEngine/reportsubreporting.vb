' Defines a sub report item that loads another report from a content file and builds it inside its
' owning report, along with its property-grid editors, its file type and converter, and a table
' item. ReportSubReporting keeps the loaded sub report in _Reporting. LoadSubReport fills it from
' ContentFile.ToXml. Build loads it on demand, may pass it the owner's data source, then builds
' it, and ToOutput returns its output. ClearCache, Clear, Dispose and the two-argument SetItem
' drop the loaded report, so the next Build reads the file again. ReportSubReportingFile turns its
' location into text, and its converter shows it as an expandable property bag in the grid.
#Region "Imports"

Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO.Packaging
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports MIROVAN.DataReportEngine

#End Region

Namespace DataReportEngine

#Region "ReportSubReporting"

    ''' <summary>
    ''' A report item that embeds a whole Reporting loaded from ContentFile, with data settings
    ''' (namespace, context, XSLT, inheritance) and output settings for the owner's build.
    ''' </summary>
    <Serializable()> _
    <XmlRoot("ReportSubReporting")> _
    <XmlType("ReportSubReporting")> _
    Public Class ReportSubReporting

        Inherits ReportItemOutput

#Region "Properties"
#Region "Public"

        ''' <summary>
        ''' Holds the loaded sub report. It is kept out of binary serialization, and its property is
        ''' XmlIgnore, so a deserialized item always starts with no loaded report and must load
        ''' again.
        ''' </summary>
        <NonSerialized()> _
        Private _Reporting As Reporting

        ''' <summary>
        ''' Left at its default, this is the first enum member, Inherit, so a new item takes the
        ''' owner's data unless set to NoInherit.
        ''' </summary>
        Private _DataInheritance As ReportSubReporting.DataInheritances

        Private _CSSOn As Boolean

        Private _Compressed As Boolean

        Private _Encryption As EncryptionBase

        Private _Encrypted As Boolean

        Private _Cached As Boolean

        Private _FileURI As String

        Private _Namespace As String

        Private _NoContent As Boolean


        Private _Editor As Boolean


        Private _HorizontalRuler As ReportHorizontalRuler

        ''' <summary>
        ''' Gets or sets the Report Content File.
        ''' </summary>
        <Category("Report Sub Reporting")> _
        <Description("The Location and Source of the Sub Report File as specified by a URI.")> _
        <Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor))> _
        <FileDialogFilter("DRS files (*.drs)|*.drs|DRT files (*.drt)|*.drt|XML files (*.xml)|*.xml|" & _
            "All files (*.*)|*.*")> _
        <DisplayName("File")> _
        Public Property ContentFile As ReportSubReportingFile

        ''' <summary>
        ''' Gets or sets the Report Item Namespace.
        ''' </summary>
        <Category("Report Data")> _
        <Description("The Report Item Namespace.")> _
        <DisplayName("Namespace")> _
        <TypeConverter(GetType(ReportDataNamespacesList))> _
        Public Property [Namespace] As String
            Get
                Return Me._Namespace
            End Get
            Set(value As String)

                ' _Set starts False, so when no owning Report is attached the new value is dropped
                ' and the namespace keeps its old value.
                Dim _Set As Boolean

                Dim ContextItem As ReportDataSourceContext

                If (value IsNot Me._Namespace) Then

                    If (Not Me.Report Is Nothing) Then

                        ' A report building temporary output always accepts the change.
                        If (Me.Report.OutputTemporary) Then

                            _Set = True

                        Else

                            ' Otherwise the change is accepted only before the owner's data
                            ' sources are loaded. For example, with DataSourcesLoaded True and
                            ' OutputTemporary False, _Set stays False and nothing changes.
                            If (Not Me.Report.DataSourcesLoaded) Then

                                Me._Namespace = value

                                _Set = True

                            End If

                        End If

                    End If

                    ' Once accepted, the value is stored and the loaded sub report's data source
                    ' contexts are updated to match.
                    If (_Set) Then

                        Me._Namespace = value

                        ' If no sub report is loaded yet, or it has no report or context list,
                        ' only the stored value changes.
                        If (Not Reporting Is Nothing) Then

                            If (Reporting.Report IsNot Nothing) Then

                                If (Reporting.Report.ReportDataSourceContexts IsNot Nothing) Then

                                    For Each ContextItem In Reporting.Report.ReportDataSourceContexts

                                        If (ContextItem IsNot Nothing) Then

                                            ' Only contexts whose Namespace equals the new value
                                            ' get Set(True); contexts with other namespaces are
                                            ' left as they are.
                                            If (ContextItem.Namespace = value) Then

                                                ContextItem.Set(True)

                                            End If

                                        End If

                                    Next

                                End If

                            End If

                        End If

                    End If

                End If

            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Context instance for the Report Item.
        ''' </summary>
        <Category("Report Data")> _
        <Description("The Data Context for the Sub Report.")> _
        <DisplayName("Data Context")> _
        Public Property DataContext As ReportDataContext

        <Category("Report Data")> _
        <Description("The XSLT for the Sub Report Data.")> _
        <DisplayName("XSLT")> _
        Public Property XSLT As ReportXSLT

        ''' <summary>
        ''' Gets or sets the Report Item Inherit of Data Context.
        ''' </summary>
        ''' <value>The Data Inheritance Setting for the Sub Report</value>
        ''' <returns>A value of Inherit or No Inherit</returns>
        ''' <remarks>If Inherited the Data Source of the Parent Item is set as the Data Source of the Sub Report Item</remarks>
        <Category("Report Data")> _
        <Description("The Data Inheritance option for the Sub Report. The Sub Report by Default Inherits Data from the main Report.")> _
        <DisplayName("Data Inheritance")> _
        Public Property DataInheritance As ReportSubReporting.DataInheritances
            Get
                Return Me._DataInheritance
            End Get
            Set(value As ReportSubReporting.DataInheritances)
                Me._DataInheritance = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Context Source for the Report Section.
        ''' </summary>
        <Category("Report Data")> _
        <Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")> _
        <DisplayName("Context Source")> _
        Public Property ContextSource As ReportDataSourceContext.ContextSources

        <Category("Report Data")> _
        <Description("The Data Context Name for the Report Item as the Report Shared Data Context.")> _
        <DisplayName("Context Name")> _
        <TypeConverter(GetType(ReportDataContextsList))> _
        Public Property ContextName As String

        ''' <summary>
        ''' Gets or sets the Report Item Build Options as a Flag Enumeration. Specifies whether the Report Item is included in the either or both HTML and PDF Outputs.
        ''' </summary>
        ''' <value>The default value is All which includes in both HTML and PDF Outputs.</value>
        ''' <returns>Stores the Report Item Build Setting.</returns>
        ''' <remarks>The BuildOptions Enumeration is actually Flag Enumeration which allows for multple values to be held in the same Enumeration.</remarks>
        <Category("Report Output")> _
        <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")> _
        <DisplayName("Build Option")> _
        <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property BuildOption As ReportBaseOutput.BuildOptions

        ''' <summary>
        ''' Gets or sets the Report Line Break before and after the Report Item.
        ''' </summary>
        ''' <value>A value of Before, After or Both for the Report Line Break.</value>
        ''' <returns>Default is Both to force a Line Break before and after the Report Item.</returns>
        <Category("Report Output")> _
        <Description("The Line Break option for the Report Item.")> _
        <DisplayName("Line Break")> _
        <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property LineBreak As MIROVAN.DataReportEngine.HTML.LineBreaks

        ''' <summary>
        ''' Gets or sets the default Report Item Indent in Pixels.
        ''' </summary>
        ''' <value>Number of Pixels in Integer.</value>
        ''' <returns>The Number of Pixels as Integer.</returns>
        ''' <remarks>This is the default Indent in Pixels added over and above the Report Section and Column Indents set.</remarks>
        <Category("Report Output")> _
        <Description("The Report Item Indent in Px.")> _
        <DisplayName("Indent")> _
        Public Property Indent As Integer

        ''' <summary>
        ''' Gets or sets whether the Report Item CSS is On or Off.
        ''' </summary>
        ''' <value>Value of On or Off.</value>
        ''' <returns>Value of On or Off.</returns>
        <Category("Report Styling")> _
        <Description("Turns the Sub Report CSS On or Off.")> _
        <DisplayName("CSS On")> _
        Public Property CSSOn As Boolean
            Get
                Return Me._CSSOn
            End Get
            Set(value As Boolean)
                Me._CSSOn = value
            End Set
        End Property

        ''' <summary>
        ''' This and the encryption flags are stored and serialized with the item; LoadSubReport in
        ''' this class reads only ContentFile.
        ''' </summary>
        <Category("Report Sub Reporting")> _
        <Description("The Sub Report is a Compressed ZIP File.")> _
        <DisplayName("Compressed")> _
        Public Property Compressed As Boolean
            Get
                Return Me._Compressed
            End Get
            Set(value As Boolean)
                Me._Compressed = value
            End Set
        End Property

        <Category("Report Sub Reporting")> _
        <Description("The Sub Report is an Encrypted File.")> _
        <DisplayName("Encrypted")> _
        Public Property Encrypted As Boolean
            Get
                Return Me._Encrypted
            End Get
            Set(value As Boolean)
                Me._Encrypted = value
            End Set
        End Property

        <Category("Report Sub Reporting")> _
            <Description("The Report Sub Report Encryption.")> _
            <DisplayName("Encryption")> _
            <PasswordPropertyText(True)> _
            Public Property DataEncryption As EncryptionBase
            Get
                Return Me._Encryption
            End Get
            Set(value As EncryptionBase)
                Me._Encryption = value
            End Set
        End Property

        <Category("Report Sub Reporting")> _
        <Description("The option of Caching Sub Reports. Caching is recommended for Content Files that are used frequently in the Report.")> _
        <DisplayName("Cached")> _
        Public Property Cached As Boolean
            Get
                Return Me._Cached
            End Get
            Set(value As Boolean)
                Me._Cached = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the grid and from XML.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property FileURI As String
            Get
                Return Me._FileURI
            End Get
        End Property

        ''' <summary>
        ''' Always Nothing, and assignments are discarded, so the sub report gives the base class no
        ''' context item; it is also hidden from the grid and XML.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public Overrides Property ContextItem As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)

            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Report Horizontal Ruler either Above, Below or Both.
        ''' </summary>
        <Category("Report Style")> _
        <Description("The Report Horizontal Ruler either Above, Below or Both.")> _
        <DisplayName("Horizontal Ruler")> _
        Public Property HorizontalRuler As ReportHorizontalRuler
            Get
                Return Me._HorizontalRuler
            End Get
            Set(value As ReportHorizontalRuler)
                Me._HorizontalRuler = value
            End Set
        End Property

        ''' <summary>
        ''' The getter always returns Nothing and the setter ignores its value. The property exists
        ''' to put the ReportItemEditor button in the property grid, and XmlIgnore keeps it out of
        ''' saved XML.
        ''' </summary>
        <XmlIgnore()> _
        <DisplayName("Editor")> _
        <Category("Report Item")> _
        <Editor(GetType(ReportItemEditor), GetType(UITypeEditor))> _
        <Description("The Report Properties Page Editor for the Report Item.")> _
        Public Property Editor As ReportSubReporting
            Get
                Return Nothing
            End Get
            Set(value As ReportSubReporting)

            End Set
        End Property

        ''' <summary>
        ''' Read-only from outside; only LoadSubReport sets it to a loaded report, while ClearCache,
        ''' Dispose and the two-argument SetItem set it back to Nothing.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property Reporting As Reporting
            Get
                Return Me._Reporting
            End Get
        End Property

        ''' <summary>
        ''' Always True whatever is assigned; hidden from the grid and not written to XML.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public Property KeepReport As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Reports True even before LoadSubReport has run, so it says nothing about whether
        ''' Reporting is set; assignments are ignored.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public Property Loaded As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

#End Region
#End Region

#Region "Methods"
#Region "Public"
#Region "Overrides Sub Dispose(ByVal disposing As Boolean)"
        ''' <summary>
        ''' Drops the data context and the loaded sub report before base disposal, so this item
        ''' holds no references to them afterwards.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)

            Me.DataContext = Nothing

            Me._Reporting = Nothing

            MyBase.Dispose(disposing)

        End Sub
#End Region
#Region "Sub Clear()"
        ''' <summary>
        ''' ContentFile must be set; the cache is cleared before the file reference is cleared.
        ''' </summary>
        ''' <summary>
        ''' Releases the loaded sub report, so the next LoadSubReport reads the file again.
        ''' </summary>
        Public Sub ClearCache()
            Me._Reporting = Nothing
        End Sub

        Public Sub Clear()

            Me.ClearCache()

            ' ContentFile.Clear sets both DataURI and URI to Nothing, so after this ToXml returns
            ' Nothing and a later LoadSubReport is given that.
            Me.ContentFile.Clear()

        End Sub
#End Region
#Region "Sub LoadSubReport()"
        ''' <summary>
        ''' Replaces any report already loaded. With no ContentFile it passes String.Empty to
        ''' Reporting.LoadFromUri; otherwise it passes the file's DataURI location, falling back to
        ''' its literal URI.
        ''' </summary>
        Public Sub LoadSubReport()

            Me._Reporting = Reporting.LoadFromUri(If(Me.ContentFile Is Nothing, String.Empty, Me.ContentFile.ToXml))


        End Sub
#End Region
#Region "Function ByteToString(ByVal e As String) As String"
        ''' <summary>
        ''' Encodes each character as its UTF-16 code in upper-case hex. For example, "A" (65) gives
        ''' "41", and ChrW(10) gives "A" padded to "0A", so codes up to 255 each take exactly two
        ''' digits.
        ''' </summary>
        Private Function ByteToString(ByVal e As String) As String

            Dim strByte As String
            Dim strTemp As String = ""
            Dim I As Integer
            Dim Length As Integer

            ' Nothing in gives Nothing out; an empty string gives an empty string.
            If (e Is Nothing) Then Return Nothing

            Length = e.Length

            For I = 0 To Length - 1

                strByte = Hex(AscW(e(I)))

                ' Hex drops leading zeros, so single-digit codes get a zero in front. Codes above
                ' 255 come out as three or four digits and are appended as they are.
                If (strByte.Length = 1) Then
                    strByte = "0" & strByte
                    strTemp = strTemp & strByte
                Else
                    strTemp = strTemp & strByte
                End If

            Next

            Return strTemp

        End Function
#End Region
#Region "Function StringToByte(ByVal e As String) As String"
        ''' <summary>
        ''' Reverses two-digit hex pairs back into characters. For example, "4142" gives "AB".
        ''' </summary>
        Private Function StringToByte(ByVal e As String) As String

            Dim strOutput As String = ""
            Dim strTemp As String
            Dim intCount As Integer

            If (e Is Nothing) Then Return Nothing

            strTemp = e
            ' The loop runs Length \ 2 times, so for odd-length input such as "414" the last digit
            ' is ignored and the result is "A".
            For intCount = 0 To (e.Length \ 2) - 1
                ' Each pair is parsed as a hex literal with a "&H" prefix. A pair that is not hex
                ' makes CInt throw.
                strOutput = strOutput & ChrW(CInt("&H" & strTemp.Substring(0, 2)))
                strTemp = strTemp.Substring(2)
            Next

            Return strOutput

        End Function
#End Region
#Region "Function ToOutput() As String"
        ''' <summary>
        ''' Does not load or build anything. It returns the loaded sub report's output, or
        ''' String.Empty when nothing is loaded, so Build should run first.
        ''' </summary>
        Public Overloads Function ToOutput() As String

            Dim RawOutput As String

            If (Not Me.Reporting Is Nothing) Then

                RawOutput = Me.Reporting.ToOutput

            Else

                RawOutput = String.Empty

            End If

            Return RawOutput

        End Function
#End Region
#Region "Sub Build()"
        ''' <summary>
        ''' Builds the sub report. Loading, data inheritance and building must run in this order,
        ''' because LoadData and Build both act on the report that LoadSubReport placed in
        ''' Reporting.
        ''' </summary>
        Public Sub Build()

            ' A report already loaded is reused, so repeated builds skip reading the file until
            ' something clears _Reporting.
            If Me.Reporting Is Nothing Then LoadSubReport()
            ' Data is passed down only when all three hold: inheritance is Inherit, there is an
            ' owner, and the owner has a data source. With NoInherit, or with no owner data
            ' source, the sub report builds from its own data.
            If Me.DataInheritance = DataInheritances.Inherit AndAlso Me.Report IsNot Nothing AndAlso Me.Report.DataSource IsNot Nothing Then Me.Reporting.LoadData(Me.Report.DataSource)
            Me.Reporting.Build()

        End Sub
#End Region
#Region "Sub SetReport(ByVal Owner As Report)"
        ''' <summary>
        ''' Changes only the owner; any loaded sub report is kept.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)

            Me.Report = Owner

        End Sub
#End Region
#Region "Sub SetParent(ByVal Parent As ReportBase)"
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)

            Me.Parent = Parent

        End Sub
#End Region
#Region "Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)"
        ''' <summary>
        ''' Besides attaching owner and parent, this drops the loaded sub report, so the next Build
        ''' reloads it from ContentFile.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

            Me.Report = Owner

            Me.Parent = Parent

            Me._Reporting = Nothing

        End Sub
#End Region
#Region "Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)"
        ''' <summary>
        ''' Unlike the two-argument overload, this keeps the loaded sub report, and contextItem is
        ''' ignored.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

            Me.Report = Owner

            Me.Parent = Parent

        End Sub
#End Region
#Region "Function ToString() As String"
        ''' <summary>
        ''' Produces, for example, "Report:Report Sub Reporting [Blank File]" when there is no
        ''' ContentFile; otherwise the file's location follows the prefix.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String

            Return String.Concat("Report:Report Sub Reporting ", If(Me.ContentFile Is Nothing, "[Blank File]", Me.ContentFile.ToXml))

        End Function
#End Region
#End Region
#End Region

#Region "Enumerations"

        ''' <summary>
        ''' Inherit is the first member, value 0, so it is the default for new items and for XML
        ''' that omits the setting.
        ''' </summary>
        Public Enum DataInheritances

            Inherit

            NoInherit

        End Enum

#End Region

    End Class

#End Region

#Region "ReportSubReportingEditor"

    ''' <summary>
    ''' A modal property-grid editor that returns the value it is given unchanged.
    ''' </summary>
    Public Class ReportSubReportingEditor

        Inherits UITypeEditor

#Region "Methods"
#Region "Public"
#Region "Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle"
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

            Return UITypeEditorEditStyle.Modal

        End Function
#End Region
#Region "Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object"
        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

            Return value

        End Function
#End Region
#End Region
#End Region

    End Class

#End Region

#Region "ReportSubReportingFile"

    ''' <summary>
    ''' The sub report's file reference, shown in the grid through ReportSubReportingFileEditor and
    ''' expanded by ReportSubReportingFilePropertiesConverter.
    ''' </summary>
    <Serializable()> _
    <XmlRoot("ReportSubReportingFile")> _
    <XmlType("ReportSubReportingFile")> _
    <Editor(GetType(ReportSubReportingFileEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(ReportSubReportingFilePropertiesConverter))> _
    Public Class ReportSubReportingFile

        Inherits ReportContentFile

#Region "Methods"
#Region "Public"

        ''' <summary>
        ''' Overridden here to carry sub-report file filters and the file-name editor in the grid.
        ''' XmlIgnore keeps this property out of the serialized XML.
        ''' </summary>
        <Category("Report File")> _
        <Description("The Location of the File as a Literal URI.")> _
        <DisplayName("URI File")> _
        <XmlIgnore()> _
        <DefaultValue(True)> _
        <Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor))> _
        <FileDialogFilter("DRS files (*.drs)|*.drs|DRT files (*.drt)|*.drt|XML files (*.xml)|*.xml|" & _
            "All files (*.*)|*.*")> _
        Public Overrides Property DataURI As DataURIBuilder

#End Region
#End Region


        ''' <summary>
        ''' Forgets the file's location.
        ''' </summary>
        Public Sub Clear()
            ' Both locations are cleared, so ToXml has nothing to fall back on and returns
            ' Nothing.
            Me.DataURI = Nothing
            Me.URI = Nothing
        End Sub

        ''' <summary>
        ''' The file's location as text: its data URI's location, else its literal URI.
        ''' </summary>
        Public Function ToXml() As String
            If Me.DataURI IsNot Nothing Then Return Me.DataURI.GetLocation()
            Return Me.URI
        End Function
    End Class

#End Region

#Region "ReportSubReportingFilePropertiesConverter"

    ''' <summary>
    ''' Lets the property grid expand a ReportSubReportingFile into its own properties while still
    ''' showing a string for the collapsed row.
    ''' </summary>
    Public Class ReportSubReportingFilePropertiesConverter

        Inherits ReportBasePropertiesConverter

#Region "Methods"
#Region "Public"
#Region "Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean"
        ''' <summary>
        ''' Accepts the source types the base converter converts and every target type; conversions
        ''' it does not handle fall through to the base converter.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

            Return MyBase.CanConvertFrom(context, sourceType)

        End Function
#End Region
#Region "Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean"
        ''' <summary>
        ''' Claims every destination type. ConvertTo handles only non-string targets for a
        ''' ReportSubReportingFile and passes every other case to the base converter.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

            Return True

        End Function
#End Region
#Region "Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object"
        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

            Dim ReportContentFile As ReportSubReportingFile = Nothing

            ' Values of any other type leave ReportContentFile as Nothing and go to the base
            ' converter.
            If TypeOf value Is ReportSubReportingFile Then

                ReportContentFile = CType(value, ReportSubReportingFile)

            End If

            ' For example, converting a ReportSubReportingFile to String uses the base text, while
            ' any other destination type wraps it in a PropertyBag titled "Report Sub Reporting
            ' File".
            If (ReportContentFile IsNot Nothing) AndAlso (destinationType IsNot GetType(String)) Then

                Return New PropertyBag("Report Sub Reporting File", ReportContentFile)

            Else

                Return MyBase.ConvertTo(context, culture, value, destinationType)

            End If

        End Function
#End Region
#End Region
#End Region

    End Class

#End Region

#Region "ReportSubReportingFileEditor"

    ''' <summary>
    ''' A modal editor for the file property that returns the value unchanged; it is attached to
    ''' ReportSubReportingFile by its Editor attribute.
    ''' </summary>
    Public Class ReportSubReportingFileEditor

        Inherits UITypeEditor

#Region "Methods"
#Region "Public"
#Region "Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle"
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return UITypeEditorEditStyle.Modal

        End Function
#End Region
#Region "Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object"
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return value

        End Function
#End Region
#End Region
#End Region

    End Class

#End Region

#Region "ReportTable"

    ''' <summary>
    ''' A tabling item that adds a PDF page-break setting and a table-of-contents entry to
    ''' ReportTabling.
    ''' </summary>
    <Serializable()> _
    Public Class ReportTable

        Inherits ReportTabling

#Region "Properties"
#Region "Public"

        ''' <summary>
        ''' Backing field for PageBreak, the PDF page-break setting; it stays Nothing until
        ''' assigned.
        ''' </summary>
        Private _PageBreak As ReportPageBreak

        ''' <summary>
        ''' Backing field for TOC; Nothing until an editor or caller assigns it.
        ''' </summary>
        Private _TOC As ReportTOCItem

        ''' <summary>
        ''' Gets or sets the Report Table Page Break for PDF Outputs.
        ''' </summary>
        <Category("Report Output")> _
        <Description("The Report Table Page Break option for PDF Outputs.")> _
        <DisplayName("Page Break")> _
        Public Property PageBreak As ReportPageBreak
            Get
                Return Me._PageBreak
            End Get
            Set(value As ReportPageBreak)
                Me._PageBreak = value
            End Set
        End Property

        <Category("Report Output")> _
        <Description("Includes the Report Item in the Report Table of Contents.")> _
        <DisplayName("TOC")> _
        <Editor(GetType(ReportTOCItemEditor), GetType(UITypeEditor))> _
        Public Property TOC As ReportTOCItem
            Get
                Return Me._TOC
            End Get
            Set(value As ReportTOCItem)
                Me._TOC = value
            End Set
        End Property

#End Region
#End Region

#Region "Methods"
#Region "Public"
#Region "Sub SetReport(ByVal Owner As Report)"
        ''' <summary>
        ''' Only sets the owning report; parent and settings stay as they are.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)

            Me.Report = Owner

        End Sub
#End Region
#Region "Sub SetParent(ByVal Parent As ReportBase)"
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)

            Me.Parent = Parent

        End Sub
#End Region
#Region "Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)"
        ''' <summary>
        ''' Attaches owner and parent. Unlike the sub report's overload, there is no cached state to
        ''' reset here.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

            Me.Report = Owner

            Me.Parent = Parent

        End Sub
#End Region
#Region "Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)"
        ''' <summary>
        ''' The same as the two-argument overload; contextItem is ignored.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

            Me.Report = Owner

            Me.Parent = Parent

        End Sub
#End Region
#End Region
#End Region

    End Class

#End Region

End Namespace
