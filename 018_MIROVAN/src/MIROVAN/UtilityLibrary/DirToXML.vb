Option Explicit On
Option Strict On
Imports System.Data
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Text.ASCIIEncoding
Imports MIROVAN.UtilityLibrary.FileFunctions
Imports MIROVAN.UtilityLibrary.StringFunctions

Namespace MIROVAN.UtilityLibrary
#Region "DirToXML Class"

''' <summary>
''' Takes a fileobject and returns the file as XML
''' </summary>
''' <remarks>
''' This class retrieves a file and returns an XML file object
''' with attributes. This can be used to store files in a file system
''' database and later retrieve them to the file system. It can be used
''' to store work documents or to secure temporary images outside of 
''' the web site.
''' </remarks>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))>
Public Class DirToXML

    REM Enums
#Region "FileReadOption Enumeration"
    ''' <summary>
    ''' Disabled is the zero value, so a new instance starts with it and Extensions returns the
    ''' combined list.
    ''' </summary>
    Public Enum FileReadOption
        Disabled
        Text
        Binary
    End Enum

#End Region

    REM Fields
    Private Shared PipeChar() As String = {"<pipe>", "%PIPE%", Chr(255)}
    ''' <summary>
    ''' A new instance starts with False, and ContinueOnError returns this field unchanged.
    ''' </summary>
    Private bContinue As Boolean
    Private mFileReadOption As FileReadOption
    Private cancelme As Boolean
    Private fileext As String

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(DirToXML))
    End Sub

    REM Properties
    ''' <summary>
    ''' Gets the XML string that is returned
    ''' </summary>
    Public ReadOnly Property DataXML() As String
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Gets the allowable extensions of the class (all).
    ''' Serialized as: "xml|txt|htm|html|dhtm|csv|cluster|mcf|"
    ''' </summary>
    Public ReadOnly Property Extensions() As String()
        Get
            REM return only file extensions of the file read option being
            REM used with *.ext;*.ext;... ending
            Select Case Me.mFileReadOption
                Case FileReadOption.Text
                    ' Split on "|" gives bare extensions without a dot or wildcard, such as "xml",
                    ' not "*.xml". Case Else covers Disabled and joins both lists.
                    Return Split("xml|txt|htm|html|dhtm|csv|cluster|mcf|config", "|")
                Case FileReadOption.Binary
                    Return Split("exe|dll|bmp|gif|jpg|png", "|")
                Case Else
                    REM Return all values if not a case specific
                    Return Split("xml|txt|htm|html|dhtm|csv|cluster|mcf|config|exe|dll|bmp|gif|jpg|png", "|")
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Gets or Sets the current file read option
    ''' </summary>
    Public Property FileReader() As FileReadOption
        Get
            Return mFileReadOption
        End Get
        Set(ByVal Value As FileReadOption)
            mFileReadOption = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets whether to continue processing on errors.
    ''' </summary>
    ''' <value>Option in Media.config</value>
    ''' <remarks>Default = True</remarks>
    Public Property ContinueOnError() As Boolean
        Get
            REM default is true
            Return CBool(bContinue)
        End Get
        Set(ByVal value As Boolean)
            bContinue = value
        End Set
    End Property

    REM Methods
    ''' <summary>
    ''' Cancel the get file operation.
    ''' </summary>
    Public Sub Cancel()
        cancelme = True
    End Sub

    ''' <summary>
    ''' Collects the files as XML elements that start at the Path Location.
    ''' </summary>
    ''' <param name="Path">The root directory to get files to.</param>
    ''' <param name="SearchFilter">
    ''' The search filter to use adds Descriptions and Filters.
    ''' To use a simple filter: "*.mcf" or "*",
    ''' to add filter descriptions: "CSV|*.csv" or "ALL|*".
    ''' Enter multiple filters and descriptions with pipes:
    ''' "Comma Separated Value Files|*.csv*|MCF Files|*.mcf".
    ''' </param>
    ''' <param name="SearchOptions">SearchOptions for the directory collection.</param>
    ''' <returns>String</returns>
    Public Function GetString(ByVal Path As String, Optional ByVal SearchFilter As String = "", Optional ByVal SearchOptions As SearchOption = Nothing) As String
        ' GetString, GetDataset and GetDocument all build their output through this one recursive
        ' call.
        cancelme = False
        Return SearchDirectory(Path, SearchFilter, SearchOptions)
    End Function

    ''' <summary>
    ''' Collects the files as XML elements that start at the Path Location.
    ''' </summary>
    ''' <param name="Path">The root directory to get files to.</param>
    ''' <param name="SearchFilter">
    ''' The search filter to use adds Descriptions and Filters.
    ''' To use a simple filter: "*.mcf" or "*",
    ''' to add filter descriptions: "CSV|*.csv" or "ALL|*".
    ''' Enter multiple filters and descriptions with pipes:
    ''' "Comma Separated Value Files|*.csv*|MCF Files|*.mcf".
    ''' </param>
    ''' <param name="SearchOptions">SearchOptions for the directory collection.</param>
    ''' <returns>DataSet</returns>
    Public Function GetDataset(ByVal Path As String, Optional ByVal SearchFilter As String = "", Optional ByVal SearchOptions As SearchOption = Nothing) As DataSet
        REM Name the dataset
        Dim myDataSet As New DataSet With {.DataSetName = "Files"}

        REM Create something to read in the string
        Dim mReader As New StringReader(Me.GetString(Path, SearchFilter, SearchOptions))

        REM Write it with the reader
        myDataSet.ReadXml(mReader)

        REM Return
        Return myDataSet
    End Function

    ''' <summary>
    ''' Collects the files as XML elements that start at the Path Location.
    ''' </summary>
    ''' <param name="Path">The root directory to get files to.</param>
    ''' <param name="SearchFilter">
    ''' The search filter to use adds Descriptions and Filters.
    ''' To use a simple filter: "*.mcf" or "*",
    ''' to add filter descriptions: "CSV|*.csv" or "ALL|*".
    ''' Enter multiple filters and descriptions with pipes:
    ''' "Comma Separated Value Files|*.csv*|MCF Files|*.mcf".
    ''' </param>
    ''' <param name="SearchOptions">SearchOptions for the directory collection.</param>
    ''' <returns>XmlDocument</returns>
    Public Function GetDocument(ByVal Path As String, Optional ByVal SearchFilter As String = "", Optional ByVal SearchOptions As SearchOption = Nothing) As XmlDocument
        REM Create container to hold the XML
        Dim myDoc As New XmlDocument

        REM Load the XML in from the get string function
        myDoc.LoadXml("<Files>" & Me.GetString(Path, SearchFilter, SearchOptions) & "</Files>")

        REM Return
        Return myDoc
    End Function

    ''' <summary>
    ''' This method is recursive. Each subfolder's result comes from a nested call and is wrapped in
    ''' a dir element by the caller's loop. The file entries come from DirFunctions.GetFiles, so
    ''' each one holds a full file name.
    ''' </summary>
    Private Function SearchDirectory(ByVal Path As String, Optional ByVal SearchFilter As String = "", Optional ByVal SearchOptions As SearchOption = Nothing) As String
        REM used to identify the deepest file path of search
        Dim Deepest As String = ""
        REM Create a base directory info of the current path
        Dim DI As DirectoryInfo = New DirectoryInfo(Path)
        REM Generate an array of files to import into the output
        Dim aFiles() As String = New DirFunctions().GetFiles(DI.FullName, SearchFilter, SearchOptions)
        REM Create an array of character names to replace the quotes with.
        Dim Rep() As String = {"%QUOT%", "%APOST%"}
        REM Create the output string sb
        Dim output As New StringBuilder

        REM Create the start of the xml
        output.AppendLine("<files>")
        ' This is assigned only inside the subfolder loop. A folder without subfolders passes 0 on
        ' as MyLocLen.
        Dim LVDeepest As Integer
        REM Traverse through each file
        For Each sfilename As String In aFiles
            If cancelme Then Exit For
            REM remove the first part of the filename
            sfilename = Remove.FirstChar(sfilename, Path.Length, True)
            REM Add each file as it's own element
            output.AppendLine(CreateString("file", sfilename))
        Next
        REM End the files XML area
        output.AppendLine("</files>")

        REM Pad the new line feed character
        Dim vbCrLf As String = Environment.NewLine
        REM Add some white spaces to the end of the xml so that we can pull off
        REM the very last, no longer needed, character.  Remember, we didn't
        REM really write the full </files> end with a new line feed yet.
        REM This line feed can really only be written when the next <dir...>
        REM tag is written.  This prevents pulling off needed characters
        REM at the end of the stream.
        output.Append(vbCrLf & vbCrLf & "     ")

        REM Traverse each sub directory
        For Each SD As DirectoryInfo In DI.GetDirectories
            If cancelme Then Exit For
            REM Create a string that holds the end string of all
            REM files in all directories.
            Dim EndString As String = output.ToString
            REM If the deepest filepath is still nothing, set
            REM it to the x position of the first file.
            If Deepest = "" Then
                REM Set the deepest file equal to where the string starts recording
                REM files as a subdirectory.
                Deepest = CStr(GetLocation("file", EndString))
                REM Notice that these variables are both the same, but indicating
                REM different start of string recording areas.  This is confusing
                REM yes but we need three different variables for this.
                LVDeepest = CInt(Deepest) + 6
            End If
            REM Write the start of the dir
            REM Build a relative path, this should start at the current directory
            REM That you are in and only contain subdirectory information from the
            REM current directory.
            Dim relativepath As String = SD.FullName
            REM Remove the initial base path portion of the relative path
            relativepath = Remove.FirstChar(relativepath, BasePath.Length, True)
            REM Write the start information of the directory
            output.AppendLine(CreateString("dir name=""" & System.Security.SecurityElement.Escape(relativepath) & """",
                                           Me.SearchDirectory(SD.FullName, SearchFilter, SearchOptions)))
        Next SD

        REM Return the string
        REM handle file dir numbering here
        Dim MyLocLen As Integer = LVDeepest
        ' Selection is not local to this call, and the recursive calls above assign it as well. It
        ' must be loaded only after the subfolder loop has returned, or nested results would
        ' overwrite it.
        Selection.SelectText = output.ToString
        Selection.SelectIndexPosition1 = MyLocLen
        REM Remove any replacements here.
        Selection.SelectText = Selection.SelectText.Replace(Rep(0), """").Replace(Rep(1), "'")
        REM Remove the extra starting xmlns tag from subdirectories.
        REM Remove the BasePath tags from the actual file name elements
        Selection.SelectText = Selection.SelectText.Replace("<files xmlns=""" & BasePath & """>", "<files>")
        REM Replace the base path from the actual file name element
        REM each time that it appears.
        Selection.SelectText = Selection.SelectText.Replace(BasePath, "")

        ' Every dir element is written with AppendLine, so a folder whose last write was a
        ' subfolder ends in a newline and keeps its padding. A folder without subfolders still
        ' ends in the padding appended above. With a two-character NewLine, that padding is 2 + 2
        ' + 5 = 9 characters.
        If Not Selection.SelectText.EndsWith(vbCrLf) Then
            REM Trim extra characters after the final files end element has been expressed.
            REM Remove the end-of-stream characters.
            REM <files /> - 10 trimmed 8 before crlf (specified or not)
            REM <files /></dir... - notice that the same characters are trimmed as above
            REM until the end of file loops.
            Selection.SelectText = Remove.RemoveLast(Selection.SelectText, 10)
        End If
        ' The result is the processed text held in Selection, not the raw builder content.
        Return Selection.SelectText

    End Function

    REM File Read Functions
    ''' <summary>
    ''' Gets a Text File based on local path string.
    ''' </summary>
    ''' <returns>String</returns>
    Public Overloads Function ReadFile(ByVal PathName As String, Optional ByVal BasePath As String = "") As String
        Return Nothing
    End Function

End Class
#End Region

End Namespace
