' Describes an XLS file source for reading, built on DataURIBuilder. File is retargeted to an open
' dialog filtered to .xls, and HasHeader is added under "Data XLS". DataXLSXBuilderRead derives
' from this type and changes only the file filter, GetURI and Parse. Getters return constants, and
' GetURI, GetBuilder, Parse and GetParameters return Nothing.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design


Namespace DataURIHelper

    <Serializable()> _
    Public Class DataXLSBuilderRead
        Inherits DataURIBuilder

#Region " Member Variables "

        Private _HasHeader As Boolean

#End Region ' Member Variables


#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal URI As String)
            MyBase.New(URI)

        End Sub

        Public Sub New(ByVal uriValue As Uri)
            MyBase.New(uriValue)

        End Sub

#End Region ' Constructors


#Region " Data Properties "

        ''' <summary>
        ''' OpenFile pairs with the XLS filter so the grid offers an open dialog rather than a save
        ''' dialog.
        ''' </summary>
        <Category("Location")> _
        <Description("The File resource referenced by the URI.")> _
        <DisplayName("File")> _
        <RefreshProperties(RefreshProperties.All)> _
        <OpenFile()> _
        <FileDialogFilter("XLS files (*.xls)|*.xls|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Overrides Property File() As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Get always returns True and Set has no body, so data is always reported as having a
        ''' header row.
        ''' </summary>
        <Category("Data XLS")> _
        <DisplayName("Has Header")> _
        <Description("Data has Column Headers.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property HasHeader() As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

#End Region ' Data Properties


#Region " Shared Methods "

        ''' <summary>
        ''' An instance method, despite the region name, and not Overridable. DataXLSXBuilderRead
        ''' shadows it, so the version that runs follows the variable's declared type.
        ''' </summary>
        Public Function GetURI(ByVal fileNameExt As String) As String
            Return Nothing

        End Function

        Public Overrides Function GetBuilder() As String
            Return Nothing

        End Function

        ''' <summary>
        ''' Shadows the base Parse by name and returns Nothing for any string.
        ''' </summary>
        Public Shared Shadows Function Parse(ByVal xlsURI As String) As DataXLSBuilderRead
            Return Nothing

        End Function

#End Region ' Shared Methods


#Region " Methods "

        ''' <summary>
        ''' Overridable with an empty body; no override appears in the XLSX subclass.
        ''' </summary>
        Public Overridable Sub SetDefaults()

        End Sub

        Public Overridable Sub SetData(ByVal Data As String)

        End Sub

        ''' <summary>
        ''' Not Overridable, so derived classes can only hide it, never replace it for base-typed
        ''' calls.
        ''' </summary>
        Public Function GetParameters() As String
            Return Nothing

        End Function

        ''' <summary>
        ''' Returns True for every Data, including Nothing or empty.
        ''' </summary>
        Public Shared Function HasParams(ByVal Data As String) As Boolean
            Return True

        End Function

#End Region ' Methods

    End Class

End Namespace
