Option Explicit On
Option Strict On
Imports System.IO

Namespace MIROVAN.UtilityLibrary
#Region "DirFunctions Class"
''' <summary>
''' Directory Functions
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))>
Public Class DirFunctions

#Region "Constructors"
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(DirFunctions))
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Searches for files below a start folder and returns their filenames.
    ''' </summary>
    ''' <param name="Path">The base directory to being the search at.</param>
    ''' <param name="SearchFilter">
    ''' File System Pattern Strings that can contain wildcards, and can be separated by semicolons.  *.txt;*.xml;
    ''' </param>
    ''' <param name="SearchOptions">FindOptions Enumeration</param>
    ''' <remarks>
    ''' For more info on File System Pattern Strings, see the "search_pattern" parameter of
    ''' DirectoryInfo.GetFiles and DirectoryInfo.GetDirectories.
    ''' </remarks>
    Public Function GetFiles(ByVal Path As String, ByVal SearchFilter As String, Optional ByVal SearchOptions As SearchOption = Nothing) As String()
        ' A null filter and an empty filter are treated the same and both become "*", which
        ' matches every file in the folder.
        If SearchFilter Is Nothing Then
            REM If no filter parameter was defined, use the default wildcard.
            SearchFilter = "*"
        ElseIf SearchFilter = "" Then
            REM If no filter parameter was defined, use the default wildcard.
            SearchFilter = "*"
        ElseIf SearchFilter.Contains(";") Then
            ' A trailing semicolon, as in "*.txt;*.xml;", leaves an empty last entry, and that
            ' entry is also passed to GetFiles.
            Dim filters() As String = Split(SearchFilter, ";")
            Dim localdir As New DirectoryInfo(Path)
            Dim MyFiles As List(Of FileInfo) = New List(Of FileInfo)
            ' The result lists the full names of the matching files. For example, C:\Data\a.txt
            ' and C:\Data\b.xml give the entries C:\Data\a.txt and C:\Data\b.xml.
            For Each filter As String In filters
                MyFiles.AddRange(localdir.GetFiles(filter, SearchOptions))
            Next
            'Wasn't able to use Internal Generic List Of correctly to get filename info so.
            Dim MyFileNames As New List(Of String)
            REM Traverse the FI collection to get the full local directory file name to export.
            For Each localFI As FileInfo In MyFiles
                REM Return the full file name.
                MyFileNames.Add(localFI.FullName)
            Next

            REM Only keep the unique entries with an internal distinct operator.
            Dim MyLoopFileNames As New List(Of String)
            ' Distinct collapses a file name, which is repeated once per matching pattern, into
            ' one entry.
            For Each thing In From thing1 In MyFileNames Distinct
                MyLoopFileNames.Add(thing)
            Next

            Return MyLoopFileNames.ToArray
        End If

        Dim targetdirectory As New DirectoryInfo(Path)
        Dim myfiles2 As List(Of FileInfo)
        ' Nothing for the SearchOption enum is its zero value, TopDirectoryOnly. So this test is
        ' also true when TopDirectoryOnly is passed explicitly, and both calls then search only
        ' the top folder.
        If SearchOptions = Nothing Then
            myfiles2 = targetdirectory.GetFiles(SearchFilter).ToList
        Else
            myfiles2 = targetdirectory.GetFiles(SearchFilter, SearchOptions).ToList
        End If
        'Wasn't able to use Internal Generic List Of correctly to get filename info so.
        Dim myfilenames2 As New List(Of String)
        REM Traverse the FI collection to get the full local directory file name to export.
        For Each localFI As FileInfo In myfiles2
            REM Return the full file name.
            myfilenames2.Add(localFI.FullName)
        Next

        REM Only keep the unique entries with an internal distinct operator.
        Dim myloopfilenames2 As New List(Of String)
        For Each thing In From thing1 In myfilenames2 Distinct
            myloopfilenames2.Add(thing)
        Next

        Return myloopfilenames2.ToArray

    End Function

    ''' <summary>
    ''' Searches for files below a start folder and returns their filenames.
    ''' </summary>
    ''' <param name="Path">The base directory to being the search at.</param>
    ''' <param name="SearchFilter">
    ''' File System Pattern Strings that can contain wildcards, and can be separated by semicolons.  *.txt;*.xml;
    ''' </param>
    ''' <param name="SearchOptions">FindOptions Enumeration</param>
    ''' <remarks>
    ''' For more info on File System Pattern Strings, see the "search_pattern" parameter of
    ''' DirectoryInfo.GetFiles and DirectoryInfo.GetDirectories.
    ''' </remarks>
    Public Function GetFileInfos(ByVal Path As String, ByVal SearchFilter As String, Optional ByVal SearchOptions As SearchOption = Nothing) As List(Of FileSystemInfo)
        If SearchFilter Is Nothing Then
            REM If no filter parameter was defined, use the default wildcard.
            SearchFilter = "*"
        ElseIf SearchFilter = "" Then
            REM If no filter parameter was defined, use the default wildcard.
            SearchFilter = "*"
        ElseIf SearchFilter.Contains(";") Then
            Dim filters() As String = Split(SearchFilter, ";")
            Dim localdir As New DirectoryInfo(Path)
            Dim MyFiles As List(Of System.IO.FileInfo) = New List(Of FileInfo)
            For Each filter As String In filters
                ' Each pattern is searched separately. A file matching two patterns produces two
                ' separate FileInfo objects.
                MyFiles.AddRange(From thing In localdir.GetFiles(filter, SearchOptions))
            Next
            Dim loopdirs As New List(Of System.IO.FileInfo)
            ' Files are compared by full name, so a file that matched two patterns is kept
            ' only once.
            For Each thing In MyFiles.GroupBy(Function(f) f.FullName).Select(Function(g) g.First())
                loopdirs.Add(thing)
            Next
            ' A List(Of FileInfo) cannot be returned as a List(Of FileSystemInfo), so the items
            ' are copied into a list of the base type.
            Dim outputdirs As New List(Of System.IO.FileSystemInfo)
            For Each thing In loopdirs
                outputdirs.Add(thing)
            Next
            Return outputdirs
        End If

        Dim outdirs As New List(Of System.IO.FileSystemInfo)
        Dim targetdirectory As New DirectoryInfo(Path)
        If SearchOptions = Nothing Then
            outdirs.AddRange(targetdirectory.GetFiles(SearchFilter).ToList)
        Else
            outdirs.AddRange(targetdirectory.GetFiles(SearchFilter, SearchOptions).ToList)
        End If

        Return outdirs

    End Function
#End Region

#Region "Shared"

    ''' <summary>
    ''' Splits a list of File Filter Descriptions and Extensions into a String Array.
    ''' </summary>
    ''' <param name="Filter">* | *.* | text files | *.txt; * | *.* |
    ''' webpages | *.htm; *.html; *.dhtm; * | *.htm; *.html; *.dhtm; * | 
    ''' all files | *.* </param>
    ''' <returns>String()</returns>
    Public Shared Function SplitFilter(Filter As String) As String()
        ' Null and empty input both give {"*"}. Pipe-separated input alternates description and
        ' pattern: "CSV|*.csv" gives {"CSV", "*.csv"}.
        If Filter Is Nothing Then
            REM If no filter parameter was defined, use the default wildcard.
            Filter = "*"
        ElseIf Filter = "" Then
            REM If no filter parameter was defined, use the default wildcard.
            Filter = "*"
        ElseIf Filter.Contains("|") Then
            Return Split(Filter, "|")
        Else
            Return New String() {Filter}
        End If
        ' This line is reached only from the null and empty branches, after Filter has been set to
        ' "*".
        Return New String() {Filter}
    End Function

#End Region

End Class
#End Region
End Namespace
