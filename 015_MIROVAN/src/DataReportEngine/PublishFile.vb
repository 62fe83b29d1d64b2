Imports System.ComponentModel
Imports System.Drawing.Design

Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom


Namespace DataReportEngine
''' <summary>
''' PUBLISH FILE PROPERTIES
''' </summary>
<Serializable, TypeConverter(GetType(PublishFilePropertiesConverter))> _
Public Class PublishFile
    Inherits DataHTMLBuilderWrite

    Private _publishType As PublishTypes
    Private _lastDate As Date

    Public Sub New()
        ' The cast selects the String overload, since a bare Nothing would be ambiguous between
        ' the String and Uri constructors.
        Me.New(DirectCast(Nothing, String))
    End Sub

    Public Sub New(file As String)
        MyBase.New(file)
    End Sub

    Public Sub New(file As Uri)
        MyBase.New(file)
    End Sub

    ''' <summary>
    ''' Values are powers of two so formats combine, e.g. HTML Or PDF = 3. None (0) means no format
    ''' chosen.
    ''' </summary>
    <Flags()> _
    Public Enum PublishTypes As Integer
        None = 0
        HTML = 1
        PDF = 2
        DocX = 4
        Text = 8
    End Enum

    ''' <summary>
    ''' The Publish Type of Content is assigned the Publish Type for Publishing as Web Content.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), DisplayName("Type")> _
    <Description("The Publish Type for Publishing Content to the Web as HTML, PDF, DocX or Text.")> _
    <Category("Publish")> _
    <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
    Public Property Type() As PublishTypes
        Get
            Return _publishType
        End Get
        Set(value As PublishTypes)
            _publishType = value
        End Set
    End Property

    ''' <summary>
    ''' The Last Date Published is a Read-Only Property used to keep track of when Data was Last Published or deployed to the Web.
    ''' </summary>
    <Category("Publish")> _
    <[ReadOnly](True), DisplayName("Last Date")> _
    <Description("The Date and Time the Content was Last Published.")> _
    Public Overridable Property LastDate() As Date
        Get
            Return _lastDate
        End Get
        Set(value As Date)
            _lastDate = value
        End Set
    End Property

    ''' <summary>
    ''' Only File, Type and LastDate are carried over, and the copy is built through the file
    ''' constructor.
    ''' </summary>
    Public Function CopyItem() As PublishFile

        Dim re As New PublishFile(Me.File)
        re.Type = Me.Type
        re.LastDate = Me.LastDate

        Return re
    End Function

End Class
End Namespace
