' Describes an XLSX file source for reading, inheriting HasHeader and the other read settings from
' DataXLSBuilderRead. It swaps the file dialog filter to .xlsx and hides GetURI and Parse with its
' own versions, which return Nothing.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design


Namespace DataURIHelper

    <Serializable()> _
    Public Class DataXLSXBuilderRead
        Inherits DataXLSBuilderRead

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
        ''' Overrides File only to change the dialog filter to .xlsx; the getter still returns
        ''' Nothing.
        ''' </summary>
        <Category("Location")> _
        <Description("The File resource referenced by the URI.")> _
        <DisplayName("File")> _
        <RefreshProperties(RefreshProperties.All)> _
        <OpenFile()> _
        <FileDialogFilter("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Overrides Property File() As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region ' Data Properties


#Region " Shared Methods "

        ''' <summary>
        ''' Base GetURI is not Overridable, so Shadows only applies to calls made through this type.
        ''' After Dim b As DataXLSBuilderRead = New DataXLSXBuilderRead(), the call b.GetURI(x) runs
        ''' the base method.
        ''' </summary>
        Public Shadows Function GetURI(ByVal fileNameExt As String) As String
            Return Nothing

        End Function

        ''' <summary>
        ''' DataXLSXBuilderRead.Parse runs this version and DataXLSBuilderRead.Parse runs the base;
        ''' this one returns Nothing.
        ''' </summary>
        Public Shared Shadows Function Parse(ByVal xlsxURI As String) As DataXLSXBuilderRead
            Return Nothing

        End Function

#End Region ' Shared Methods

    End Class

End Namespace
