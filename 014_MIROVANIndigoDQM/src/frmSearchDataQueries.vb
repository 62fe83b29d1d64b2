' Finds data command queries in the application's data store by date and by user, lists the hits
' in a list view, and opens a chosen one in a query designer. Load calls InitializeForm, which
' binds the form to the store through UpdateDataStoreConnection and makes And the default match
' mode. Each Search reads the store again, tests every query against the date and user fields, and
' passes each hit to AddItemFromDataCommandQuery, which names the item through
' SetListViewGroupItem and stores the query itself in the item's Tag. A double-click sends that
' Tag to EditDataCommandQuery. The store reference, the last query collection and the last opened
' query are form fields shared by these methods.
Imports System.ComponentModel
Imports MIROVAN.DataAssetEngine

Partial Public Class frmSearchDataQueries

#Region "Global Variables"

    Private m_SearchFlag As Boolean

    Private m_BackColor As Color

    ''' <summary>
    ''' Replaced on every UpdateDataStoreConnection call, so a search always reads the store that
    ''' AppData.DataAssetStore currently points to.
    ''' </summary>
    Private m_AppStore As DataStore
    ''' <summary>
    ''' The query collection read by the most recent Search; it is taken from m_AppStore just after
    ''' the connection is refreshed.
    ''' </summary>
    Private m_DataCommandQueries As DataCommandQueries
    ''' <summary>
    ''' The query last opened by EditDataCommandQuery, cast back from the selected list item's Tag.
    ''' </summary>
    Private m_datDataCmdQuery As DataCommandQuery

#End Region

#Region "Form Property Variables"

#Region "Component Properties"

    ''' <summary>
    ''' The current set of Workspace Events
    ''' </summary>
    Public WithEvents AppEvents As AppEvents

#End Region
#End Region

#Region "Form Methods"

    ''' <summary>
    ''' With no item selected, EditDataCommandQuery returns False and no designer opens.
    ''' </summary>
    Private Sub lsvItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvItems.DoubleClick
        Call EditDataCommandQuery()
    End Sub

    ''' <summary>
    ''' The button, the tool strip refresh and the context menu refresh all run Search with no
    ''' arguments, so the user text comes from txtExecutedBy and the status label shows the item
    ''' count.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click, RefreshToolStripButton.Click, ListRefreshContextMenuItem.Click
        Call Search()
    End Sub

    ''' <summary>
    ''' Resets only the criteria, the list and the count; the store and the And/Or choice keep their
    ''' state.
    ''' </summary>
    Private Sub cmdNewSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewSearch.Click
        Me.txtDate.Text = ""
        Me.txtExecutedBy.Text = ""
        Me.lsvItems.Items.Clear()
        Me.ItemsToolStripStatusLabel.Text = "0 Items"
    End Sub

    Private Sub ListMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, mnuFileExportCSV.Click, ListExportCSVContextMenuItem.Click
        ' The found queries: Copy takes the chosen one; Export writes the list as a CSV file.
        If sender Is mnuEditCopy Then Me.lsvItems.CopyText(vbCrLf, True) Else Me.lsvItems.ExportCSV()
    End Sub

    Private Sub WindowMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click, _mnuView_1.Click, _mnuView_15.Click, mnuHelpAbout.Click, mnuHelpLicenseInfo.Click
        ' Exit closes the window; View hides or shows the tool bar and status bar; Help as in the other windows.
        If sender Is mnuFileExit OrElse sender Is ExitToolStripButton Then Me.Close()
        If sender Is _mnuView_1 Then Me.ToolStrip.Visible = Not Me.ToolStrip.Visible
        If sender Is _mnuView_15 Then Me.StatusBarStrip.Visible = Not Me.StatusBarStrip.Visible
        If sender Is mnuHelpAbout Then MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
        ' The license form is shown modeless, with this window as its owner.
        If sender Is mnuHelpLicenseInfo Then Call New LicenseDialog.LicenseForm().Show(Me)
    End Sub

    Private Sub frmSearchDataQueries_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmSearchDataQueries_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Hide()
    End Sub

    Private Sub menuSearchBatchItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub menuSearchAllItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Runs once, from Load. UpdateDataStoreConnection needs AppData.DataAssetStore to be set
    ''' already, because it calls GetDataName on it.
    ''' </summary>
    Private Sub InitializeForm()
        Call UpdateToolStrip()
        Call UpdateDataStoreConnection()
        ' The image list is attached so that list items can be drawn with image keys from
        ' SmallIcons.
        Me.lsvItems.SmallImageList = Me.SmallIcons


        ' And is the default mode; Search treats any state other than optSearchOr checked as And.
        Me.optSearchAnd.Enabled = True
        Me.optSearchAnd.Checked = True
        Me.optSearchOr.Checked = False

    End Sub

    Private Function GetItemGuid(Optional ByRef IsUser As Boolean = False, Optional ByRef IsGroupUser As Boolean = False) As Guid
    End Function

    ''' <summary>
    ''' Lists the store's queries whose date (created or modified) and user (creator or last
    ''' modifier) fit the fields given: both (And) or either (Or). True when any is found.
    ''' </summary>
    Public Function Search(Optional ByVal strValue As String = "", Optional ByVal strOnCancel As String = "", Optional ByVal strOnFound As String = "", Optional ByVal strOnNotFound As String = "") As Boolean
        ' The text is trimmed, so a box holding only spaces counts as no date criterion.
        Dim strDate As String = Me.txtDate.Text.Trim
        ' A non-empty strValue takes the place of the user box, so a caller can search for a user
        ' without changing the form.
        Dim strUser As String = If(strValue <> "", strValue, Me.txtExecutedBy.Text.Trim)

        ' The list is cleared before the date check, so an invalid date leaves an empty list,
        ' shows the message and returns False.
        Me.lsvItems.Items.Clear()
        ' IsDate and the later CDate both parse with the current culture, so the accepted formats
        ' follow the machine's regional settings.
        If strDate <> "" AndAlso Not IsDate(strDate) Then
            Me.ItemsToolStripStatusLabel.Text = "Not a date: " & strDate
            Return False
        End If
        ' The connection is refreshed before each read, so a change of store between searches
        ' takes effect.
        Call UpdateDataStoreConnection()
        m_DataCommandQueries = m_AppStore.DataCommandQueries
        If m_DataCommandQueries IsNot Nothing Then
            For Each dcq As DataCommandQuery In m_DataCommandQueries
                ' Only the calendar day is compared, because .Date drops the time. A query created
                ' at 09:30 on the entered day matches, and so does one modified on that day. An
                ' empty date gives False here.
                Dim blnDate As Boolean = strDate <> "" AndAlso (dcq.CreatedDate.Date = CDate(strDate).Date OrElse dcq.ModifiedDate.Date = CDate(strDate).Date)
                ' A case-insensitive substring test against either name: "adm" matches "Admin" and
                ' "sysadmin". An empty user gives False.
                Dim blnUser As Boolean = strUser <> "" AndAlso (InStr(dcq.CreatedBy, strUser, CompareMethod.Text) > 0 OrElse InStr(dcq.ModifiedBy, strUser, CompareMethod.Text) > 0)
                ' In Or mode a query is listed when any filled field matches. Empty fields are
                ' already False, so a blank form lists nothing.
                If Me.optSearchOr.Checked Then
                    If blnDate OrElse blnUser Then Call AddItemFromDataCommandQuery(dcq)
                ElseIf (blnDate OrElse strDate = "") AndAlso (blnUser OrElse strUser = "") AndAlso (strDate <> "" OrElse strUser <> "") Then
                    Call AddItemFromDataCommandQuery(dcq)
                End If
            Next
        End If
        ' Assigning the function name sets the return value, which is read back on the next line
        ' like a variable.
        Search = Me.lsvItems.Items.Count > 0
        ' Custom texts from the caller replace the default count text: strOnFound when items were
        ' found, strOnNotFound otherwise. strOnCancel plays no part here.
        Me.ItemsToolStripStatusLabel.Text = If(Search, If(strOnFound <> "", strOnFound, Me.lsvItems.Items.Count & " Items"), If(strOnNotFound <> "", strOnNotFound, "0 Items"))

    End Function

    ''' <summary>
    ''' Builds one list entry per matching query. Its text and Tag are set before it is added, and
    ''' it may then join the group of an earlier item with the same image key.
    ''' </summary>
    Private Sub AddItemFromDataCommandQuery(ByVal dcqDataCmdQuery As DataCommandQuery)
        Dim i As Integer
        Dim liItem As ListViewItem
        Dim strImageKey As String = ""

        With Me.lsvItems
            ' Create the new item and add to the list.
            liItem = New ListViewItem()
            ' Sets the text and the Tag before the item enters the list, so every listed item
            ' carries its query.
            Call SetListViewGroupItem(dcqDataCmdQuery, liItem)
            .Items.Add(liItem)
        End With

        ' The group header picks an image key. A header not among the cases, or an item with no
        ' group, leaves the key empty, and the matching loop below is skipped.
        If liItem.Group IsNot Nothing Then
            Select Case liItem.Group.Header
                Case "Tables"
                    strImageKey = "Table.bmp"
                Case "Views"
                    strImageKey = "View.bmp"
                Case "Indices"
                    strImageKey = "Index.bmp"
                Case "Functions"
                    strImageKey = "Function.bmp"
                Case "StoredProcedures"
                    strImageKey = "StoredProcedure.bmp"
                Case "Triggers"
                    strImageKey = "Trigger.bmp"
                Case "Keywords"
                    strImageKey = "Keyword.bmp"

                Case Else

            End Select
        End If

        ' If there is an ImageKey, then see if they match.
        If strImageKey <> "" Then

            ' Loop through all the items.
            For i = 0 To lsvItems.Items.Count - 1

                ' Check for a match on the ImageKey and
                ' make sure it is in a group.
                If lsvItems.Items(i).ImageKey = strImageKey AndAlso
                    lsvItems.Items(i).Group IsNot Nothing Then

                    ' Assign the matching item to the current group,
                    ' and then exit to take care of the next item.
                    liItem.Group = lsvItems.Items(i).Group
                    ' Stops at the first earlier item with the same key that has a group, so the
                    ' new item joins the first such group in list order.
                    Exit For

                End If
            Next i
        End If


    End Sub

    ''' <summary>
    ''' Gives the item its display text and puts the DataCommandQuery in its Tag.
    ''' EditDataCommandQuery casts that Tag back, so it must remain a DataCommandQuery.
    ''' </summary>
    Private Sub SetListViewGroupItem(ByVal dataCmdQuery As DataCommandQuery, ByVal itmTemp As ListViewItem)

        Dim structFile As System.IO.FileInfo

        ' A query kept in the store alone (no command file) shows its name.
        If String.IsNullOrEmpty(dataCmdQuery.CommandFile) Then
            itmTemp.Text = dataCmdQuery.QueryName
        Else
            ' FileInfo only parses the path and does not need the file to exist.
            structFile = New System.IO.FileInfo(dataCmdQuery.CommandFile)

            ' Name is the final path part with its extension: "queries\sales.sql" shows as
            ' "sales.sql". Two queries whose files have the same name therefore look alike in the
            ' list.
            itmTemp.Text = structFile.Name
        End If
        itmTemp.Tag = dataCmdQuery

    End Sub

    Public Function NewDataCommandQuery(Optional ByVal datDatacommandquery As DataCommandQuery = Nothing, Optional ByVal blnAddedItUserNavigator As Boolean = False) As Boolean
        NewDataCommandQuery = True
    End Function

    Public Function EditDataCommandQuery() As Boolean
        ' The chosen query, in the query designer.
        If Me.lsvItems.SelectedItem Is Nothing Then Return False
        ' DirectCast throws if the Tag is not a DataCommandQuery. Items added through
        ' AddItemFromDataCommandQuery always carry one.
        m_datDataCmdQuery = DirectCast(Me.lsvItems.SelectedItem.Tag, DataCommandQuery)
        Dim designer As New DataQueryDesignerForm
        designer.DataCommand = m_datDataCmdQuery
        ' The designer opens modeless and owned by this form, and each call opens a new designer,
        ' even for the same query.
        designer.Show(Me)
        EditDataCommandQuery = True
    End Function

    Private Sub UpdateView()
    End Sub

    Private Sub UpdateToolStrip()
    End Sub

    Private Sub UpdateDataStoreConnection()
        ' Also writes the store's name into the status bar, so the label always names the store
        ' the next search will read.
        m_AppStore = AppData.DataAssetStore
        Me.StoreNameToolStripStatusLabel.Text = m_AppStore.GetDataName()
    End Sub
#End Region

    Private Sub btnDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDate.Click
        ' The calendar opens below the date box, or closes.
        Me.MonthView1.Visible = Not Me.MonthView1.Visible
        ' BringToFront draws the calendar above any controls it overlaps when it is shown.
        Me.MonthView1.BringToFront()
    End Sub

    Private Sub MonthView1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateChanged
        ' DateChanged fires on every change of selection. The last day of the range is written as
        ' text in the current culture's format, and Search reads it back with IsDate and CDate in
        ' that same culture.
        Me.txtDate.Text = Me.MonthView1.SelectionEnd
    End Sub

    ''' <summary>
    ''' Selecting all of the text lets a new date replace the old one as it is typed. The other date
    ''' box handlers below do the same.
    ''' </summary>
    Private Sub txtDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.Click
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub txtDate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.DoubleClick
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub txtDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.Enter
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub txtDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.GotFocus
    End Sub

    Private Sub txtDate_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.LostFocus
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub txtDate_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.MouseClick
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub txtReference_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.GotFocus
    End Sub

    Private Sub txtDate_LostFocus2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.LostFocus
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub txtDate_MouseClick2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.MouseClick
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    ''' <summary>
    ''' The reference box uses the same select-all behaviour as the date box.
    ''' </summary>
    Private Sub txtReference_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.Enter
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub txtReference_GotFocus2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.GotFocus
    End Sub

    Private Sub txtReference_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.LostFocus
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub txtReference_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.MouseClick
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub txtReference_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.Validated
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub txtReference_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.VisibleChanged
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub txtReference_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.DoubleClick
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub SmallIcons_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallIcons.Disposed
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub SmallIcons_RecreateHandle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallIcons.RecreateHandle
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub lsvItems_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvItems.GotFocus
    End Sub

    Private Sub lsvItems_ItemCheck(ByVal ID As Integer) Handles lsvItems.ItemCheck
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub lsvItems_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvItems.VisibleChanged
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub lsvItems_DoubleClick2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvItems.DoubleClick
        Me.txtReference.SelectionStart = 0
        Me.txtReference.SelectionLength = Len(Me.txtReference.Text)
    End Sub

    Private Sub cmdNewSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewSearch.GotFocus
    End Sub

    Private Sub cmdSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.GotFocus
    End Sub

    Private Sub cmdSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.LostFocus
    End Sub

    Private Sub cmdNewSearch_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewSearch.VisibleChanged
    End Sub

    Private Sub cmdNewSearch_VisibleChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewSearch.VisibleChanged, lsvItems.Scroll
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub cmdSearch_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.VisibleChanged
        Me.txtDate.SelectionStart = 0
        Me.txtDate.SelectionLength = Len(Me.txtDate.Text)
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
    End Sub

    Private Sub txtName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.Leave
    End Sub

    Private Sub txtName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.LostFocus
    End Sub

    Private Sub txtName_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.Validated
    End Sub

    Private Sub lblDate_Composition(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lblDate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.DoubleClick
    End Sub

    Private Sub lblDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.Enter
    End Sub

    Private Sub lblDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.GotFocus
    End Sub

    Private Sub lblDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.TextChanged
    End Sub

    Private Sub lblDate_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.VisibleChanged
    End Sub

    Private Sub lsvItems_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lsvItems_BackgroundImageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvItems.BackgroundImageChanged
    End Sub

    Private Sub lsvItems_DockChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvItems.DockChanged
    End Sub

    Private Sub lsvItems_ForeColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvItems.ForeColorChanged
    End Sub

    Private Sub lblDate_VisibleChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.VisibleChanged
    End Sub

    Private Sub lblDate_VisibleChanged3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.VisibleChanged
    End Sub

    Private Sub txtDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown
        ' Ctrl+A selects the whole date; a plain A is typed, as in "Jan".
        If e.Control AndAlso e.KeyCode = Keys.A Then
            Me.txtDate.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' InitializeForm runs before the form is first shown, so the store and the default And mode
    ''' are set before any Search.
    ''' </summary>
    Private Sub frmSearchDataQueries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call Me.InitializeForm()
    End Sub

    Private Sub lblDate_TextChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.TextChanged
    End Sub

    Private Sub txtReference_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.TextChanged

    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
    End Sub

    Private Sub lblDate_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.Validated
    End Sub

    Private Sub lblDate_VisibleChanged4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.VisibleChanged
    End Sub

    Private Sub txtDate_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.Validated
    End Sub

    Private Sub frmSearchDataQueries_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub frmSearchDataQueries_Closing(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.Closing
    End Sub

End Class
