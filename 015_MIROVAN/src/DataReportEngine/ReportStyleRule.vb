' Defines a serializable style rule derived from ReportStylingRule, with fixed XML type and root
' names. It carries grid metadata for editor, name, comments, GUID, name length and type name,
' each shadowing a base member. The getters return Nothing or 0, and the setters discard input.
' Both constructors only call the base parameterless constructor, and ToString returns Nothing.
#Region " Imports "

Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports MIROVAN.Common

#End Region

Namespace DataReportEngine

#Region " Report Style Rule "

    ''' <summary>
    ''' XmlType and XmlRoot fix the XML type and root element name as ReportStyleRule, so renaming
    ''' the class would not change serialized documents.
    ''' </summary>
    <Serializable()> _
    <TypeConverter()> _
    <XmlType(TypeName:="ReportStyleRule")> _
    <XmlRoot("ReportStyleRule")> _
    Public Class ReportStyleRule

        Inherits ReportStylingRule

#Region " Constructors "

        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' The report argument is neither passed to MyBase.New nor stored, so this constructor
        ''' behaves exactly like the parameterless one.
        ''' </summary>
        Public Sub New(ByVal report As Report)
            MyBase.New()

        End Sub

#End Region

#Region " Class Members "

        ''' <summary>
        ''' These fields for name, comments and GUID are declared but never read or assigned.
        ''' </summary>
        Private m_name As String
        Private m_comments As String
        Private m_guid As String

#End Region

#Region " Class Properties "

#Region " Style Rule Properties "

        ''' <summary>
        ''' Shadows, not Overrides: code typed as ReportStylingRule reaches the base members, while
        ''' code typed as ReportStyleRule reaches these versions that return Nothing.
        ''' </summary>
        <DisplayName("Editor")> _
        <Category("Report Item")> _
        <Description("The Report Properties Page Editor for the Report Item.")> _
        <Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <XmlIgnore()> _
        Public Shadows Property Editor() As ReportStyleRule

            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportStyleRule)

            End Set
        End Property

        <Category("Report Item")> _
        <Description("The Name of the Report Item.")> _
        <DisplayName("Name")> _
        Public Shadows Property Name() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Description("The Comments for the Report Item.")> _
        <DisplayName("Comments")> _
        <Category("Report Item")> _
        <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))> _
        Public Shadows Property Comments() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' ReadOnly(True) only blocks editing in the property grid; the public setter still lets
        ''' XmlSerializer treat the property as read-write.
        ''' </summary>
        <[ReadOnly](True)> _
        <Description("The GUID of the Report Item.")> _
        <DisplayName("GUID")> _
        <Category("Report Item")> _
        Public Shadows Property GUID() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Reads 0 for any Name, because Name itself returns Nothing.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public Shadows ReadOnly Property NameLength() As Integer
            Get
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Excluded from XML and read-only in the grid, and it yields Nothing.
        ''' </summary>
        <Category("Report Item")> _
        <DisplayName("Type Name")> _
        <Description("The Type Name of the Report Item.")> _
        <XmlIgnore()> _
        <[ReadOnly](True)> _
        Public Shadows ReadOnly Property TypeName() As String
            Get
                Return Nothing
            End Get
        End Property

#End Region

#End Region

#Region " Class Methods "

#Region " Class Overrides "

        ''' <summary>
        ''' Returns Nothing, so the rule shows no text where ToString is used for display.
        ''' </summary>
        Public Overrides Function ToString() As String

            Return Nothing
        End Function

#End Region


#End Region

    End Class

#End Region

End Namespace
