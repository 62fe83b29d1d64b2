' Lists the recent files held by an MRUFileManager, each with an icon and a tooltip of dates and
' path. The user can open, remove, pin, copy or export an entry. LoadData is the one refresh path:
' it rebuilds the list from MRUFile.Items and updates the count label, and every command that
' edits MRUFile calls it afterwards. Each item keeps its full path in Tag. Opening an item adds
' its path to MRUFile again and passes it to the owner form when that form implements IMRUClient.
Namespace MIROVAN.UtilityLibrary
Partial Public Class RecentFilesForm

    Public Property MRUFile As MRUFileManager

#Region " Form Events "

    Private Sub RecentFilesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '- Set tab order
        btnOK.TabIndex = 0
        btnCancel.TabIndex = 1

        '- Load the list
        LoadData()

        '- focus on the list
        lsvItems.Focus()
    End Sub

    Private Sub RecentFilesForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Close()
    End Sub

    Private Sub RecentFilesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '- Set MRUFile.
        SetMRUFile()

        '- Close if everything was OK.
        Close()
    End Sub
#End Region

#Region " Form Methods "

    Sub New()
        InitializeComponent()

        '- MRU File
        Me.MRUFile = New MRUFileManager
    End Sub

    ''' <summary>
    ''' Load listview and other data.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadData()

        '- Load if data was found.
        If Not MRUFile Is Nothing Then
            ' With no MRUFile the list is left as it was, but the count label is still refreshed.
            LoadList()
        End If

        '- Update the status strip.
        RefreshItemCountLabel()
    End Sub

    Private Sub LoadList()

        '- Set busy state.
        Me.Cursor = Cursors.WaitCursor

        '- Clear the content first.
        lsvItems.Items.Clear()

        '- Add the list to the panel.
        For Each item In MRUFile.Items

            Dim newItem As ListViewItem = New ListViewItem
            With newItem

                '- Text as filename.
                .Text = System.IO.Path.GetFileNameWithoutExtension(item.FileName)
                ' The list shows only the bare name, for example "report" for Data\report.xml. The
                ' full path goes in Tag for opening, copying, deleting, pinning and exporting.
                .Tag = item.FileName

                '-Get icon.
                SmallIcons.Images.Add(GetIconImageFromFile(item.FileName))
                ' The icon is appended, so its index is the last one: with 3 images already
                ' present it lands at Count 4 - 1 = 3.
                .ImageIndex = SmallIcons.Images.Count - 1

                '- Set the tooltip.
                Dim tipBuilder As New System.Text.StringBuilder
                With tipBuilder
                    ' Each AppendLine ends its line, so the tooltip shows modified date, created
                    ' date and path on separate lines.
                    .AppendLine("MODIFIED: " & GetDateTimeDisplay(item.FileInfo.LastWriteTime))
                    .AppendLine("CREATED: " & GetDateTimeDisplay(item.FileInfo.CreationTime))
                    .AppendLine("PATH: " & item.FileName)
                End With
                .ToolTipText = tipBuilder.ToString
            End With

            '- Add to the list.
            lsvItems.Items.Add(newItem)
        Next

        '- set idle state.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Form Properties and Methods - Wrappers + Associates "

    Private Sub RefreshItemCountLabel()
        With StatusStripItemCount
            ' One item reads "1 item found."; zero or several read "0 items found." or "5 items
            ' found."
            .Text = lsvItems.Items.Count & If(lsvItems.Items.Count = 1, " item", " items") & " found."
        End With
    End Sub

    Private Sub SetMRUFile()
        If MRUFile IsNot Nothing AndAlso lsvItems.SelectedItems.Count > 0 Then
            ' String.Concat turns the Tag object into a string, giving an empty string if Tag is
            ' Nothing.
            Dim fileName As String = String.Concat(lsvItems.SelectedItems(0).Tag)
            MRUFile.Add(fileName)

            '- The file opens in the form that owns the list.
            Dim client As IMRUClient = TryCast(MRUFile.OwnerForm, IMRUClient)
            ' If the owner form does not implement IMRUClient, the path is only recorded in
            ' MRUFile and nothing is opened.
            If client IsNot Nothing Then client.OpenMRUFile(fileName)

            Close()
        End If
    End Sub

    Private Sub RefreshToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripButton.Click
        LoadData()
    End Sub

    Private Sub CopyToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripButton.Click
        '- Copy the selected file's full path.
        If lsvItems.SelectedItems.Count > 0 Then Clipboard.SetText(SelectedFile())
    End Sub

    ''' <summary>
    ''' The full path of the selected entry: its Tag, or the path column where ShowAllRecent
    ''' filled the list.
    ''' </summary>
    Private Function SelectedFile() As String
        Dim item As ListViewItem = lsvItems.SelectedItems(0)
        ' Items without a Tag take their path from the second column; any other item returns its
        ' Tag as text.
        If item.Tag Is Nothing AndAlso item.SubItems.Count > 1 Then Return item.SubItems(1).Text
        Return String.Concat(item.Tag)
    End Function

    Private Sub ExitToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripButton.Click
        Close()
    End Sub

#End Region

#Region " ListView Events and Implementations for Context menu "

    Private Sub OpenItemToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenItemToolStripMenuItem.Click
        '- Open the selected file as OK does.
        Me.DialogResult = DialogResult.OK
        ' DialogResult is set before reusing the OK handler, so a caller using ShowDialog sees OK
        ' when the form closes.
        btnOK_Click(sender, e)
    End Sub

    Private Sub ExportListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportListToolStripMenuItem.Click
        '- Save the listed paths, one a line.
        Using dlg As New SaveFileDialog With {.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                ' Each line is the item's Tag when set, otherwise its display Text.
                System.IO.File.WriteAllLines(dlg.FileName, lsvItems.Items.Cast(Of ListViewItem)().Select(Function(i) String.Concat(If(i.Tag, i.Text))).ToArray())
            End If
        End Using
    End Sub

    Private Sub RefreshListContextMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshListContextMenu.Click
        LoadData()
    End Sub

    Private Sub CancelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem1.Click
        Close()
    End Sub

    Private Sub FindToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripButton.Click

        '- Set idle state.
        Cursor = Cursors.Default
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        PerformFind()
    End Sub

#End Region

#Region "Static method(s)"

    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        '- Take the selected file off the recent list.
        If MRUFile IsNot Nothing AndAlso lsvItems.SelectedItems.Count > 0 Then
            ' The list is rebuilt after removal so the view and count match MRUFile.
            MRUFile.Remove(SelectedFile())
            LoadData()
        End If
    End Sub

    Private Sub DeleteItemContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteItemContextMenuItem.Click
        DeleteToolStripButton_Click(sender, e)
    End Sub

    Private Sub PinTopContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PinTopContextMenuItem.Click
        '- The newest entry comes first, so adding it again puts it on top.
        If MRUFile IsNot Nothing AndAlso lsvItems.SelectedItems.Count > 0 Then
            ' Adding the path again moves it to the top, and the reload then shows the new order.
            MRUFile.Add(SelectedFile())
            LoadData()
        End If
    End Sub

    Private Sub PerformFind()
        ' The search form type is loaded by name with throwOnError set, so a missing type throws
        ' on the first call. Being Static, the form is created once per RecentFilesForm instance
        ' and shown again on later calls.
        Static mySearchForm As Form = DirectCast(Activator.CreateInstance(Type.GetType("MIROVAN.DataAssetDesigner.frmSearchText, MIROVAN.DataAssetDesigner", True)), Form)
        mySearchForm.Show()
    End Sub

    Private Sub mnuListView_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuListView.Opening
        '- Item commands need a selected item.
        Dim selected As Boolean = lsvItems.SelectedItems.Count > 0
        ' Open, Delete and Pin all act on SelectedItems(0), so they are disabled each time the
        ' menu opens with no selection.
        OpenItemToolStripMenuItem.Enabled = selected
        DeleteItemContextMenuItem.Enabled = selected
        PinTopContextMenuItem.Enabled = selected
    End Sub

    Private Sub btnRecent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRecent.Click
        ' The Recent button reloads the list just as Refresh does.
        LoadData()
    End Sub

#End Region
End Class
End Namespace
