' Represents a report license as an object that the property grid can edit and XML can serialize,
' built on ReportLicenseBase. Terms and the license file sit under the Report License category.
' State checks, the current license and the status text are hidden from the grid and left out of
' the XML. Each instance holds the file that was read, a second license, a status buffer and one
' flag per license state. A Windows Forms timer and a CurrentDate value are Shared, so every
' instance uses the same copy.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO
Imports System.Management
Imports System.Text
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Opened in the grid through ReportBaseEditor and shown through
    ''' ReportLicensePropertiesConverter.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportLicense")>
    <XmlType("ReportLicense")> _
    <Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(ReportLicensePropertiesConverter))> _
    Public Class ReportLicense
        Inherits MIROVAN.DataReportEngine.ReportLicenseBase

#Region " Class Variables "
        ''' <summary>
        ''' Per-instance state: the license file that was read, a further ReportLicenseBase object,
        ''' and a StringBuilder for building status text.
        ''' </summary>
        Private Info As ReportLicenseFileRead
        Private LicensePlus As ReportLicenseBase
        Private Status_ As StringBuilder

        ''' <summary>
        ''' Separate Boolean flags, one per license state, so more than one of them can be true at
        ''' the same time.
        ''' </summary>
        Private Evaluation_ As Boolean
        Private Disable_ As Boolean
        Private Expired_ As Boolean
        Private Valid_ As Boolean
        Private Revoked_ As Boolean

        ''' <summary>
        ''' Shared and declared WithEvents, so one timer serves all instances and its events can be
        ''' bound with Handles clauses; a Windows Forms timer raises Tick on the thread that runs
        ''' its message loop.
        ''' </summary>
        Private Shared WithEvents Timer As System.Windows.Forms.Timer

        ''' <summary>
        ''' Shared by all instances; it starts at Date.MinValue and keeps that value until code
        ''' assigns it.
        ''' </summary>
        Public Shared CurrentDate As Date = Date.MinValue

#End Region

#Region " Constructors "
        Public Sub New()
            MyBase.New()

        End Sub
#End Region

#Region " Primary Properties "
        ''' <summary>
        ''' Overrides replaces the Terms property of ReportLicenseBase, adding Title and Size(650,
        ''' 550) attributes to the standard grid attributes.
        ''' </summary>
        <Browsable(True)>
        <Title("Report License Terms")>
        <Category("Report License")>
        <DisplayName("Terms")>
        <Description("The Report License Terms.")>
        <Size(650, 550)>
        Public Overrides Property Terms() As MIROVAN.DataReportEngine.ReportLicenseTerms
            Get
                Return Nothing
            End Get
            Set(ByVal value As MIROVAN.DataReportEngine.ReportLicenseTerms)
            End Set
        End Property

        ''' <summary> 
        ''' The License File to load into memory described by the filename. 
        ''' </summary> 
        <XmlIgnore()>
        <Category("Report License")>
        <DisplayName("File")>
        <Description("The File resource referenced by the URI.")>
        <OpenFile()>
        <RefreshProperties(RefreshProperties.All)>
        <FileDialogFilter("Lic files (*.lic)|*.lic|License files (*.license)|*.license|All files (*.*)|*.*")>
        <Editor(GetType(UILicenseFilenameEditor), GetType(UITypeEditor))>
        Public Overridable Property File() As ReportLicenseFileRead
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportLicenseFileRead)
            End Set
        End Property

        ''' <summary> 
        ''' The URI (http://...) or file path to an embedded Lic file.
        ''' </summary> 
        ''' <value>The file path.</value> 
        <Browsable(False)>
        Public Property FileURI() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

#End Region

#Region " Properties "
        ''' <summary>
        ''' Read-only state checks; Browsable(False) and XmlIgnore keep them out of the grid and the
        ''' serialized license, so only the stored properties are written and read back.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property IsDefinded() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property IsChecked() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property IsValid() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property IsEvaluation() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property IsDisabled() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property IsRevoked() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Gets the current loaded License.
        ''' </summary>
        ''' <value>The loaded License.</value>
        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property Current() As ReportLicenseBase
            Get
                Return Nothing
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property Status() As String
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Methods "
        Public Sub Clear()

        End Sub

        Public Function Validate() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Overloads adds this signature, which takes a ReportLicense, next to any Compare
        ''' inherited from ReportLicenseBase, without hiding the inherited one.
        ''' </summary>
        Public Overloads Function Compare(ByVal comp As ReportLicense) As Boolean
            Return True
        End Function

        Public Overrides Function ToString() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Shared, like Timer, so it needs no instance; its loosely typed Object parameters let it
        ''' match the EventHandler shape through relaxed delegate conversion.
        ''' </summary>
        Private Shared Sub OnTimer(ByVal sender As Object, ByVal e As Object)

        End Sub
#End Region

    End Class

End Namespace
