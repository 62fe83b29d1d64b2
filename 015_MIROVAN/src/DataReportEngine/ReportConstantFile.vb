' File reference for a report constant, built on ReportBaseContentFile, with a flag for whether
' the file is encrypted and the encryption to use. The class attributes attach its own converter
' and editor for the property grid.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Xml               'Needed for Serialization
Imports System.Xml.Serialization

Namespace DataReportEngine

<Serializable(), _
    XmlRoot("ReportConstantFile"), _
    XmlType("ReportConstantFile"), _
     TypeConverter(GetType(ReportConstantFilePropertiesConverter)), _
    System.ComponentModel.Editor(GetType(ReportConstantFileEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class ReportConstantFile
    Inherits ReportBaseContentFile

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' DataURI is XmlIgnore'd here, so XmlSerializer does not write it for this type; the file
    ''' dialog offers .txt files first, then all files.
    ''' </summary>
    <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*"), _
         XmlIgnore(), _
         Description("The Location of the File as a Literal URI."), _
         Category("Report File"), _
         DisplayName("URI File"), _
         Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor)), _
         DefaultValue(True)> _
    Public Overrides Property DataURI() As DataURIBuilder

    <Description("The Report Constant File is Encrypted."), _
     DisplayName("Encrypted"), _
     Category("Report File")> _
    Public Property Encrypted() As Boolean

    ''' <summary>
    ''' PasswordPropertyText makes the property grid mask the displayed value.
    ''' </summary>
    <Category("Report File"), _
     Description("The Report Constant File Encryption."), _
     PasswordPropertyText(True), _
     DisplayName("Encryption")> _
    Public Property Encryption As EncryptionBase

#End Region

End Class

End Namespace
