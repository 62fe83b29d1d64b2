' Wraps a URI, through DataURIBuilderBase, as a property-grid object that exposes the referenced
' file's path and its text. The shared helpers read or write a text file through that wrapper.
' File edits the base Path through a file-open dialog, and Text works on the file at the URI's
' local path.
Imports MIROVAN.DataReportEngine.Files
Imports System.IO
Imports System
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Drawing

Namespace DataReportEngine
<ComponentModel.TypeConverter(GetType(DataURIPropertiesConverter))>
<Serializable()>
Public Class DataURIBuilder : Inherits DataURIBuilderBase

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal url As String)
        MyBase.New(url)
    End Sub
    Public Sub New(ByVal uri As Uri)
        MyBase.New(uri)
    End Sub

    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)),
 OpenFileAttribute(),
 System.ComponentModel.Description("The File resource referenced by the URI."),
 System.ComponentModel.Category("Location"),
 System.ComponentModel.DisplayName("File"),
 System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All),
 FileDialogFilter("All files (*.*)|*.*")>
    Public Overridable Property File As String
        Get
            Return (MyBase.Path)

        End Get
        Set(ByVal value As String)
            ' A path to a missing file is dropped silently, leaving Path unchanged.
            If System.IO.File.Exists(value) = False Then Return

            MyBase.Path = value

        End Set
    End Property


    ''' <summary>
    ''' The text of the file the URI names: reading gives the whole file, setting replaces it.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()>
    Public Property Text As String
        Get
            ' Every get and set goes straight to disk at Uri.LocalPath, with no caching.
            Return System.IO.File.ReadAllText(Me.Uri.LocalPath)
        End Get
        Set(ByVal value As String)
            ' WriteAllText creates the file or replaces its whole contents.
            System.IO.File.WriteAllText(Me.Uri.LocalPath, value)
        End Set
    End Property

    Public Overridable Function GetBuilder() As String

        Return Me.Uri.ToString
    End Function


#Region "Shared Methods"
    Public Shared Overloads Function ReadTextFile(ByVal [File] As String) As String
        ' The string goes through the url constructor, and the builder's Text getter then reads
        ' the file.
        Return ReadTextFile(New DataURIBuilder([File]))

    End Function

    Public Shared Overloads Function ReadTextFile(ByVal [File] As DataURIBuilder) As String
        Return [File].Text

    End Function
    Public Overloads Shared Sub WriteTextFile(ByVal [File] As String, ByVal Text As String)

        ' The string goes through the url constructor, and the builder's Text setter then writes
        ' the file.
        WriteTextFile(New DataURIBuilder([File]), Text)

    End Sub
    Public Overloads Shared Sub WriteTextFile(ByVal [File] As DataURIBuilder, ByVal Text As String)

        [File].Text = Text

    End Sub

#End Region

End Class


End Namespace
