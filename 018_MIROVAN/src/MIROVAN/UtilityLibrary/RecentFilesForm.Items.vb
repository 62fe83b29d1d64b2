Namespace MIROVAN.UtilityLibrary
Partial Public Class RecentFilesForm

    ''' <summary>
    ''' The list of recent files (lsvItems), as MRUFileManager.ShowAllRecent fills it.
    ''' </summary>
    Public ReadOnly Property RecentListView() As ListView
        Get
            Return lsvItems
        End Get
    End Property

    ''' <summary>
    ''' Adds the icon of the file's type to SmallIcons and returns its index there.
    ''' </summary>
    Public Function FindAssociatedIcon(ByVal fileName As String) As Integer
        SmallIcons.Images.Add(GetIconImageFromFile(fileName))
        Return SmallIcons.Images.Count - 1
    End Function

    ''' <summary>
    ''' The icon the system shows for the file, as a 16 by 16 image; a blank image where there is
    ''' none.
    ''' </summary>
    Private Shared Function GetIconImageFromFile(ByVal fileName As String) As Image
        Try
            Using fileIcon As Icon = Icon.ExtractAssociatedIcon(fileName)
                If fileIcon IsNot Nothing Then Return New Bitmap(fileIcon.ToBitmap(), 16, 16)
            End Using
        Catch ex As ArgumentException
        Catch ex As IO.FileNotFoundException
        End Try
        Return New Bitmap(16, 16)
    End Function

    ''' <summary>
    ''' Date and time in the user's short form, e.g. 05/03/2014 14:07.
    ''' </summary>
    Private Shared Function GetDateTimeDisplay(ByVal value As DateTime) As String
        Return value.ToString("g")
    End Function

End Class
End Namespace
