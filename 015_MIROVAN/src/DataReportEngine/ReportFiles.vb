' Holds two thin DataURIBuilder subclasses for explorer (.drs) and template (.drt) file locations.
' Each forwards its three constructors and overrides File only to attach property-grid metadata:
' its own dialog filter, UIFilenameEditor, OpenFile and RefreshProperties.All. ReportExplorer
' reads ReportDRSFile.File to name the file it loads and saves inside a folder.
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine

    ''' <summary>
    ''' Location of a Report Explorer (DRS) File.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class ReportDRSFile
        Inherits DataURIBuilder

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The string goes to DataURIBuilder unchanged; ReportExplorer.Save passes its folder path
        ''' through here.
        ''' </summary>
        Public Sub New(ByVal pstrURI As String)
            MyBase.New(pstrURI)
        End Sub

        Public Sub New(ByVal pobjURI As System.Uri)
            MyBase.New(pobjURI)
        End Sub

        ''' <summary>
        ''' Getter and setter both defer to the base, so the value and any parsing stay in
        ''' DataURIBuilder; the override exists to carry the attributes.
        ''' </summary>
        <FileDialogFilter("DRS files (*.drs)|*.drs|All files (*.*)|*.*"), Description("The File resource referenced by the URI."), DisplayName("File"), Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), OpenFile(), Category("Location"), RefreshProperties(RefreshProperties.All)>
        Public Overrides Property File() As String
            Get
                Return MyBase.File
            End Get
            Set(ByVal value As String)
                MyBase.File = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Location of a Report Template (DRT) File.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class ReportDRTFile
        Inherits DataURIBuilder

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal pstrURI As String)
            MyBase.New(pstrURI)
        End Sub

        Public Sub New(ByVal pobjURI As System.Uri)
            MyBase.New(pobjURI)
        End Sub

        ''' <summary>
        ''' Same pattern as ReportDRSFile.File, with the file dialog filtered to .drt files.
        ''' </summary>
        <Description("The File resource referenced by the URI."), Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), Category("Location"), OpenFile(), RefreshProperties(RefreshProperties.All), DisplayName("File"), FileDialogFilter("DRT files (*.drt)|*.drt|All files (*.*)|*.*")>
        Public Overrides Property File() As String
            Get
                Return MyBase.File
            End Get
            Set(ByVal value As String)
                MyBase.File = value
            End Set
        End Property

    End Class

End Namespace
