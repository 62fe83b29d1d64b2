' Describes one file to be packaged: its path, how it is to be treated, and whether it is included
' and encrypted. The attributes drive how a PropertyGrid shows and edits each setting.
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports MIROVAN.ContentConvertor
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary

<Serializable>
Public Class FileItem

    ''' <summary>
    ''' Auto is the first member (value 0), so a new FileItem starts with FileType set to Auto.
    ''' </summary>
    Public Enum FileTypes
        Auto
        Text
        [Binary]
    End Enum

    <Category("Package File")>
    <DisplayName("File Name")>
    <Editor(GetType(ContentFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <Description("The File Name for the Package Item.")>
    <FileDialogFilter("All files (*.*)|*.*")>
    Public Property FileName As String

    <Category("Package File")>
    <DisplayName("File Type")>
    <Description("The Type of File for the Package Item.")>
    Public Property FileType As FileItem.FileTypes

    ''' <summary>
    ''' New items start included and encrypted; both flags have to be cleared explicitly.
    ''' </summary>
    <Category("Package File")>
    <DisplayName("Included")>
    <Description("Include the File Item in the Packaging.")>
    Public Property Included As Boolean = True

    <Category("Package File")>
    <DisplayName("Encrypted")>
    <Description("Encrypt the File Item in the Packaging.")>
    Public Property Encrypted As Boolean = True

    ''' <summary>
    ''' Shows only the name part of the path, so "C:\data\a.txt" lists as "a.txt"; a Nothing
    ''' FileName gives Nothing.
    ''' </summary>
    Public Overrides Function ToString() As String

        Return System.IO.Path.GetFileName(FileName)

    End Function

End Class
