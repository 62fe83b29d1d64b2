Imports System.IO

Namespace MIROVAN.UtilityLibrary

    ''' <summary>
    ''' A recent file as the recent files dialog lists it.
    ''' </summary>
    Public Class MRUFileItem

        Public Sub New(ByVal fileName As String)
            Me.FileName = fileName
        End Sub

        Public ReadOnly Property FileName As String

        Public ReadOnly Property FileInfo As FileInfo
            Get
                Return New FileInfo(Me.FileName)
            End Get
        End Property

    End Class

    Partial Public Class MRUFileManager

        ''' <summary>
        ''' The file the owner has open ("" while it has none).
        ''' </summary>
        Public Property CurrentFile As String = ""

        ''' <summary>
        ''' The recent files that still exist, newest first.
        ''' </summary>
        Public ReadOnly Property Items As List(Of MRUFileItem)
            Get
                Dim result As New List(Of MRUFileItem)
                For i As Integer = RecentFilesList.Count - 1 To 0 Step -1
                    Dim path As String = RecentFilesList(i).ToString
                    If File.Exists(path) Then result.Add(New MRUFileItem(path))
                Next
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Rebuilds the recent files submenu: one item per path, newest first, at most
        ''' MaxMRUDisplayFiles, each showing the shortened path and holding the full path in its Tag
        ''' for MenuItem_Click. Nothing is shown while no menu item was given to Initialize.
        ''' </summary>
        Private Sub RepopulateRecentList()
            If m_FirstRecentFilesMenuItem Is Nothing Then Return

            Dim items As ToolStripItemCollection = m_FirstRecentFilesMenuItem.DropDownItems
            For i As Integer = items.Count - 1 To 0 Step -1
                If TypeOf items(i).Tag Is String Then items.RemoveAt(i)
            Next

            Dim shown As Integer = 0
            For i As Integer = RecentFilesList.Count - 1 To 0 Step -1
                If shown >= Me.MaxMRUDisplayFiles Then Exit For
                Dim path As String = RecentFilesList(i).ToString
                Dim menuItem As New ToolStripMenuItem(GetCompactFilePath(path))
                menuItem.Tag = path
                menuItem.ToolTipText = path
                AddHandler menuItem.Click, AddressOf MenuItem_Click
                items.Insert(shown, menuItem)
                shown += 1
            Next
            m_FirstRecentFilesMenuItem.Enabled = shown > 0
        End Sub

    End Class

End Namespace
