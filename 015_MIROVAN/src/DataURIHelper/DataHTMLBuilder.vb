' Declares a pair of HTML builders over DataURIBuilder that differ only in how their File property
' is marked for a property grid: the Read class carries OpenFile and the Write class carries
' SaveFile. Construction passes straight to the base, so any handling of a data string or Uri
' belongs to the base class.
Imports System.ComponentModel

Namespace DataURIHelper

    <Serializable()>
    Public Class DataHTMLBuilderRead

        Inherits DataURIBuilder

        ''' <summary>
        ''' VB does not inherit constructors, so each of the base's three overloads (none, data
        ''' string, Uri) is restated and forwarded unchanged.
        ''' </summary>
        Sub New()
            MyBase.New()
        End Sub

        Sub New(dataString As String)
            MyBase.New(dataString)
        End Sub

        Sub New(uri As Uri)
            MyBase.New(uri)
        End Sub

        ''' <summary>
        ''' The filter holds three label|pattern pairs (six pipe-separated pieces) for .html, .htm
        ''' and all files. RefreshProperties.All makes the grid re-read every property once File
        ''' changes.
        ''' </summary>
        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("HTML files (*.html)|*.html|HTM files (*.htm)|*.htm|All files (*.*)|*.*"),
        OpenFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

    End Class

    <Serializable()>
    Public Class DataHTMLBuilderWrite

        Inherits DataURIBuilder

        Sub New()
            MyBase.New()
        End Sub

        Sub New(dataString As String)
            MyBase.New(dataString)
        End Sub

        Sub New(uri As Uri)
            MyBase.New(uri)
        End Sub

        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("HTML files (*.html)|*.html|HTM files (*.htm)|*.htm|All files (*.*)|*.*"),
        SaveFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

    End Class

End Namespace
