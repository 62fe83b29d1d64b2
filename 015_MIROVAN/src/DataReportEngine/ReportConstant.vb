' Report constant: fixed text or HTML, held in Content or referenced by ContentFile, that is
' placed into the report output. ToOutput turns it into markup. The SetReport, SetParent and
' SetItem overrides link it to a report and its parent item, and SetParent also passes the parent
' on to the content file.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Drawing.Design


Namespace DataReportEngine

<Serializable()> _
Public Class ReportConstant
    Inherits ReportSharedRule

#Region " Enumerations "

    Public Enum ConstantTypes
        Text = 0
        HTML = 1
    End Enum

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' IsOutput is fixed at True and FileURI at Nothing; both are XmlIgnore'd, so XML serialization
    ''' does not write them.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Public Overrides ReadOnly Property IsOutput() As Boolean
        Get
            Return True
        End Get
    End Property

    <XmlIgnore(), Browsable(False)> Public Overrides ReadOnly Property FileURI() As String
        Get
            Return Nothing
        End Get
    End Property

    <Browsable(False)> Public Property FolderGUID() As String

    <Description("The Report Constant Text Type as either Plain Text, RTF or HTML."), _
    Category("Report Constant"), _
    DisplayName("Text Type")> _
    Public Property TextType() As ReportConstant.ConstantTypes

    <Description("The Position of the Report Constant in the Output."), _
    Category("Report Constant"), _
    DisplayName("Position")> _
    Public Property Position As OutputPositions

    <Description("The Value of the Report Constant."), _
    Category("Report Constant"), _
    DisplayName("Value"), _
    Browsable(True), _
    System.ComponentModel.Editor(GetType(ContentEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Overrides Property Content() As String

    <Category("Report Content"), _
     DisplayName("File"), _
     Description("The Location of the File for the Report Content as specified by a URI.")> _
    Public Shadows Property ContentFile As ReportConstantFile

#End Region

#Region " Procedures "

    Public Overrides Sub Clear()

        MyBase.Clear()

    End Sub

    ''' <summary>
    ''' HTML content is returned untouched; any other type is HTML-encoded and wrapped in a
    ''' paragraph, so Content "a &lt; b" with type Text gives "&lt;p&gt;a &amp;lt; b&lt;/p&gt;".
    ''' </summary>
    Public Overrides Function ToOutput() As String
        If Me.TextType = ConstantTypes.HTML Then Return Me.Content
        Return "<p>" & System.Web.HttpUtility.HtmlEncode(Me.Content) & "</p>"

    End Function

    Public Overrides Sub SetReport(ByVal Owner As MIROVAN.DataReportEngine.Report)

        ' Each time the constant is attached through SetReport, Position is reset to None before
        ' the base SetReport runs.
        Me.Position = OutputPositions.None

        MyBase.SetReport(Owner)

    End Sub

    Public Overrides Sub SetParent(ByVal Parent As MIROVAN.DataReportEngine.ReportBase)

        MyBase.SetParent(Parent)

        ' ContentFile must be set before this call, since it is dereferenced without a check; it
        ' receives the same parent as the constant.
        Me.ContentFile.SetParent(Parent)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As MIROVAN.DataReportEngine.Report, ByVal Parent As MIROVAN.DataReportEngine.ReportBase)

        MyBase.SetItem(Owner, Parent)

    End Sub

#End Region

End Class

End Namespace
