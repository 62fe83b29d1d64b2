Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design


Namespace DataReportEngine

    ''' <summary>
    ''' The Report Data Sheet File is the Reference to the Report Content Documentation File
    ''' </summary>

    <XmlRoot("ReportDataSheetFile")>
    <XmlType(TypeName:="ReportDataSheetFile")>
    <System.ComponentModel.TypeConverter(GetType(ReportDataSheetFilePropertiesConverter))>
    <System.ComponentModel.Editor(GetType(ReportDataSheetFileEditor), GetType(UITypeEditor))>
    <Serializable>
    Public Class ReportDataSheetFile
        Inherits ReportContentFile

        ''' <summary>
        ''' A public parameterless constructor lets XmlSerializer rebuild the file from its
        ''' ReportDataSheetFile element. DataEncrypted is set to True by its initializer before this
        ''' body runs, so a new file counts as encrypted until cleared. Because DataEncrypted has no
        ''' DefaultValue attribute, the serializer writes it every time. DataURI is XmlIgnore, so
        ''' this class never stores it in XML.
        ''' </summary>
        Public Sub New()

        End Sub

#Region "Public Object Propeties"

        '-----------------------------------------------------------------------
        ' Report Table File Properties
        '-----------------------------------------------------------------------

#Region "Report Table File Properties"

        ''' <summary>
        ''' The Location of the Report Data Sheet File as a Literal URI
        ''' </summary>
        ''' <value>Type DataURIBuilder</value>
        ''' <returns>Object Property DataURIBuilder</returns>

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        <FileDialogFilter("RGF files (*.rgf)|*.rgf|XLSX files (*.xlsx)|*.xlsx|CSV files (*.csv)|*.csv|All files (*.*)|*.*")>
        <System.ComponentModel.DefaultValue(True)>
        <System.ComponentModel.Category("Report File")> _
        <System.ComponentModel.Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor))>
        <System.ComponentModel.Description("The Location of the File as a Literal URI.")> _
        <System.ComponentModel.DisplayName("URI File")> _
        Public Overrides Property DataURI As DataURIBuilder
            Get

            End Get
            Set(value As DataURIBuilder)

            End Set
        End Property

        ''' <summary>
        ''' The DRD Data Encryption Boolean
        ''' </summary>
        ''' <value>Boolean</value>
        ''' <returns>Boolean</returns>

        <System.ComponentModel.Category("Data File")> _
        <System.ComponentModel.Description("The Report Data Sheet File is Encrypted.")> _
        <System.ComponentModel.DisplayName("Encrypted")> _
        Public Property DataEncrypted() As Boolean = True

        ''' <summary>
        ''' The DRD Data Encryption Type
        ''' </summary>
        ''' <value>Type EncryptionBase</value>
        ''' <returns>Object Property EncryptionBase</returns>

        <System.ComponentModel.Category("Data File")> _
        <System.ComponentModel.Description("The Report Data Sheet Encryption.")> _
        <System.ComponentModel.DisplayName("Encryption")> _
        <System.ComponentModel.PasswordPropertyText(True)> _
        Public Property DataEncryption() As EncryptionBase

#End Region


#End Region


    End Class

    ''' <summary>
    ''' Defined Property Converter Class for the Report Data-sheet File Object
    ''' </summary>

    Public Class ReportDataSheetFilePropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' A Type Converter Method for test converting to a Specific Object Type
        ''' </summary>
        ''' <param name="e">ITypeDescriptorContext</param>
        ''' <param name="p">Type Object</param>
        ''' <returns>Boolean</returns>

        Public Overloads Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean

            ' Answers for the source types the inherited ConvertFrom converts, so the grid does not
            ' offer the value for typing as text.
            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        ''' <summary>
        ''' A Type Converter Method for test converting from a Specific Object Type
        ''' </summary>
        ''' <param name="e">ITypeDescriptorContext</param>
        ''' <param name="p">Type Object</param>
        ''' <returns>Boolean</returns>

        Public Overloads Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean

            ' Answers True for every destination type. What gets produced is decided only by
            ' ConvertTo below.
            Return True

        End Function

        ''' <summary>
        ''' A Type Converter Method for Expanding the Report Item Object Properties
        ''' </summary>
        ''' <param name="e">ITypeDescriptorContext</param>
        ''' <param name="p">CultureInfo Object</param>
        ''' <param name="s">The Report Item Object</param>
        ''' <param name="x">The Type Object</param>
        ''' <returns>Object</returns>

        Public Overloads Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object

            ' Returns Nothing for every value, culture and destination type, so a request for
            ' display text gets Nothing rather than a string.
            Return Nothing

        End Function

    End Class

    ''' <summary>
    ''' Defined Property Editor Class for the Report Data-sheet File Object
    ''' </summary>
    Public Class ReportDataSheetFileEditor
        Inherits UITypeEditor


        Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
            ' Nothing in an enum-typed return becomes the value 0, which is neither Modal nor
            ' DropDown.
            Return Nothing
        End Function

        Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object

            ' Returns Nothing whatever s holds; the value passed in is not handed back to the
            ' caller.
            Return Nothing

        End Function

    End Class
End Namespace
