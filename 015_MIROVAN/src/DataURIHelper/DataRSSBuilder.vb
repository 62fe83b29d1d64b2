' Declares RSS read and write builders directly over DataURIBuilder, not the encrypted variant.
' They add nothing but forwarded constructors and a File property whose grid attributes offer .rss
' and .xml files. The two classes match line for line, except that the read File carries OpenFile
' and the write File carries SaveFile.
Imports System.ComponentModel

Namespace DataURIHelper

    <Serializable()>
    Public Class DataRSSBuilderRead

        Inherits DataURIBuilder

        ''' <summary>
        ''' One forwarding overload per base constructor is needed because VB does not inherit
        ''' constructors.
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

        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("RSS files (*.rss)|*.rss|XML files (*.xml)|*.xml|All files (*.*)|*.*"),
        OpenFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

    End Class

    <Serializable()>
    Public Class DataRSSBuilderWrite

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

        ''' <summary>
        ''' Same three-pair filter as the read class; only the SaveFile marker differs.
        ''' </summary>
        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("RSS files (*.rss)|*.rss|XML files (*.xml)|*.xml|All files (*.*)|*.*"),
        SaveFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

    End Class

End Namespace
