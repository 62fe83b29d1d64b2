' Describes one file entry in a package. The four properties carrying Category, Description and
' DisplayName attributes are the ones a property grid edits. The Browsable(False) properties hold
' file details set by other code and stay hidden from the grid. The class is marked Serializable
' so whole item lists can be persisted with their field values.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization
Imports System.ComponentModel.Design.Serialization
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports MIROVAN.DataURIHelper

Namespace DataAssetEngine
<Serializable()> _
Public Class FileItem
    ''' <summary>
    ''' These fields are not initialised, so a new item has FileName Nothing, FileType Auto (value
    ''' 0) and both flags False.
    ''' </summary>
    Private m_filename As String
    Private m_filetype As FileTypes
    Private m_included As Boolean
    Private m_encrypted As Boolean


#Region "Public Properties"

    <Category("Package File")> _
    <Description("The File Name for the Package Item.")> _
    <DisplayName("File Name")> _
    <Editor(GetType(MIROVAN.ContentConvertor.ContentFilenameEditor), GetType(UITypeEditor))> _
    <FileDialogFilter("All files (*.*)|*.*")> _
    Public Property FileName() As String
        Get
            Return m_filename
        End Get
        Set(ByVal Value As String)
            m_filename = Value
        End Set
    End Property

    <Category("Package File")> _
    <Description("The Type of File for the Package Item.")> _
    <DisplayName("File Type")> _
    Public Property FileType() As FileTypes
        Get
            Return m_filetype
        End Get
        Set(ByVal value As FileTypes)
            m_filetype = value
        End Set
    End Property


    <Category("Package File")> _
    <Description("Include the File Item in the Packaging.")> _
    <DisplayName("Included")> _
    Public Property Included() As Boolean
        Get
            Return m_included
        End Get
        Set(ByVal value As Boolean)
            m_included = value
        End Set
    End Property

    <Category("Package File")> _
  <Description("Encrypt the File Item in the Packaging.")> _
  <DisplayName("Encrypted")> _
    Public Property Encrypted() As Boolean
        Get
            Return m_encrypted
        End Get
        Set(ByVal value As Boolean)
            m_encrypted = value
        End Set
    End Property

    ''' <summary>
    ''' The file's details as the package properties dialog shows them: where it is, its name and
    ''' kind, its encryption, size, attributes and UTC dates (Nothing where unknown).
    ''' </summary>
    <Browsable(False)> Public Property LocationURI As String
    <Browsable(False)> Public Property Name As String
    <Browsable(False)> Public Property MimeType As String
    <Browsable(False)> Public Property Extension As String
    <Browsable(False)> Public Property Encryption As String
    <Browsable(False)> Public Property Length As Long
    <Browsable(False)> Public Property [ReadOnly] As Boolean
    <Browsable(False)> Public Property Hidden As Boolean
    <Browsable(False)> Public Property DateCreatedUTC As Date?
    <Browsable(False)> Public Property DateModifiedUTC As Date?
    <Browsable(False)> Public Property DateAccessedUTC As Date?
#End Region

#Region "Public Function"

    ''' <summary>
    ''' Lists and the property grid label the item by its file name, so this returns Nothing until
    ''' FileName is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.FileName
    End Function

#End Region

    ''' <summary>
    ''' Auto is 0, so it is the value of any item whose type was never set.
    ''' </summary>
    Public Enum FileTypes
        Auto = 0
        Text = 1
        Binary = 2
    End Enum
End Class
End Namespace
