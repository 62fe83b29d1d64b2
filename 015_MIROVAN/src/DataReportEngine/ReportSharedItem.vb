' Defines a serializable shared report item, derived from ReportBaseItem, that describes its
' content as a literal or a content file, with a caching option and an editor entry in the
' property grid. The getters return fixed results: IsOutput and Cached are True, and Editor,
' FileURI, Content, ContentType and ContentFile give Nothing. Each setter discards its input.
' Clear changes nothing, and ToOutput and ToString return Nothing. ReportSharedQuery and
' ReportSharedRule derive from this class, and ReportSharedQuery shadows ContentFile with a
' narrower type.
#Region " Imports "

Imports System
Imports System.IO
Imports System.Xml.XPath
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

#Region " Report Shared Item "

    <Serializable()> _
    Public Class ReportSharedItem

        Inherits ReportBaseItem

#Region " Constructors "

#End Region

#Region " Events "

#End Region

#Region " Enumerations "

#End Region

#Region " Class Members "

        ''' <summary>
        ''' These fields for editor, caching, GUID, namespace, content type and file are declared
        ''' but never read or assigned by this class.
        ''' </summary>
        Private m_editor As Boolean
        Private m_cached As Boolean
        Private m_guid As String
        Private m_namespace As String
        Private m_type As ContentTypes
        Private m_file As ReportBaseContentFile

#End Region

#Region " Class Properties "

#Region " Report Properties "

        ''' <summary>
        ''' ReportBaseEditor is attached as the grid editor, and XmlIgnore excludes the property
        ''' from XML serialization; the getter yields Nothing.
        ''' </summary>
        <DisplayName("Editor")> _
        <XmlIgnore()> _
        <Description("The Report Properties Page Editor for the Report Item.")> _
        <Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("Report Item")> _
        Public Property Editor() As ReportSharedItem

            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportSharedItem)

            End Set
        End Property

        ''' <summary>
        ''' Hidden from the grid and Overridable; this base version reports True for every instance.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public Overridable ReadOnly Property IsOutput() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, so no file location is exposed here whatever ContentFile was given.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public Overridable ReadOnly Property FileURI() As String
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Report Content Properties "

        ''' <summary>
        ''' Reads True even after False is assigned, so switching caching off in the grid has no
        ''' effect.
        ''' </summary>
        <Category("Report Content")> _
        <DisplayName("Cached")> _
        <Description("The option of Caching Report Shared Items that use a Content File. Caching is recommended for Content Files that are used frequently in the Report.")> _
        Public Property Cached() As Boolean

            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Hidden from the grid; it returns Nothing and drops any assigned literal.
        ''' </summary>
        <Browsable(False)> _
        Public Overridable Property Content() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Nothing becomes the zero value of ContentTypes, so every item reports that same type.
        ''' </summary>
        <DisplayName("Type")> _
        <Category("Report Content")> _
        <Description("The Shared Content Type for the Report Content. Can be either a Literal or a File for the Content.")> _
        Public Overridable Property ContentType() As ContentTypes

            Get
                Return Nothing
            End Get
            Set(ByVal value As ContentTypes)

            End Set
        End Property

        ''' <summary>
        ''' ReportSharedQuery shadows this property with a ReportQueryFile type; code holding the
        ''' item as ReportSharedItem still reaches this version.
        ''' </summary>
        <DisplayName("File")> _
        <Category("Report Content")> _
        <Description("The Location of the File for the Report Content as specified by a URI.")> _
        Public Overridable Property ContentFile() As ReportBaseContentFile

            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportBaseContentFile)

            End Set
        End Property

#End Region

#End Region

#Region " Class Methods "

#Region " Class Overrides "

        ''' <summary>
        ''' Overridable, but this version leaves all state as it is.
        ''' </summary>
        Public Overridable Sub Clear()

        End Sub

        ''' <summary>
        ''' Returns Nothing instead of output text.
        ''' </summary>
        Public Overridable Function ToOutput() As String

            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing, so code that displays or concatenates an item gets no text from it.
        ''' </summary>
        Public Overrides Function ToString() As String

            Return Nothing

        End Function

#End Region

#End Region

    End Class

#End Region

End Namespace
