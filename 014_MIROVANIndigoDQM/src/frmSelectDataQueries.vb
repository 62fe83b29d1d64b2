Imports MIROVAN.DataAssetEngine
Imports MIROVAN.UtilityLibrary
Public Class frmSelectDataQueries


#Region "Declarations"
    Private bUseWildcard As Boolean
    Private dActiveRowColour As System.Drawing.Color
    Private dsActiveStore As DataStore
    Private pCurrentQueries As DataCommandQueries
    ''' <summary>
    ''' These queries are reselected after each search; Nothing means nothing is reselected.
    ''' </summary>
    Private _selectedItems As System.Collections.IEnumerable

    Public Property SelectedItems() As System.Collections.IEnumerable
        Get
            Return _selectedItems
        End Get
        Set(ByVal Value As System.Collections.IEnumerable)
            _selectedItems = Value
        End Set
    End Property

    Public WithEvents AppEvents As AppEvents
#End Region

    Private Sub lbbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lbbtnClose_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FindForm_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing this makes RefreshItems exit early once the form has closed.
        dsActiveStore = Nothing
    End Sub

    Private Sub FindForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lsvItems.View = View.Details

        'Display active data store name.
        If AppData.DataAssetStore Is Nothing = False Then
            ' With no active store, the label keeps its single-space text.
            StoreNameToolStripStatusLabel.Text = "Store: " & AppData.DataAssetStore.GetDataName()
        End If
        dsActiveStore = AppData.DataAssetStore
        SetupDisplay()
        PopulateQueriesList()
    End Sub

    Private Sub PopulateQueriesList()

        Dim selectedNames() As String

        Cursor = Cursors.WaitCursor
        Dim mstrCrit As String

        ' The store is read from Engine at each search, not from dsActiveStore, so a store change
        ' between searches is picked up.
        Dim dsStore As DataAssetEngine.DataStore = AppData.DataAssetStore

        If txtName.Text = "" Then
            mstrCrit = ""
        Else
            ' Search using a wildcard if required.
            If Me.bUseWildcard Then
                mstrCrit = txtName.Text & "*"
            Else
                mstrCrit = txtName.Text
            End If
        End If

        ' The name criterion gets a trailing "*" only when wildcards are on and the name box is
        ' not empty, so "Sales" becomes "Sales*" and an empty box stays "".
        FillQueriesList(dsStore.DataCommandQueries, mstrCrit)


        'Remember selected items
        If Not SelectedItems Is Nothing Then
            Dim dc As DataCommandQuery
            Dim count As Integer

            'Create array of selected names
            ReDim selectedNames(SelectedItems.Cast(Of Object).Count)
            ' Each element is converted to DataCommandQuery here, so an element of any other type
            ' throws InvalidCastException.
            For Each dc In SelectedItems
                selectedNames(count) = dc.QueryName
                count = count + 1
            Next

            For Each rowRec As ListViewItem In lsvItems.Items


                'Check if current item was among previously selected items
                For iCount = 0 To selectedNames.Length - 1
                    If rowRec.Text = selectedNames(iCount) Then
                        rowRec.Selected = True
                    End If
                Next
            Next

        End If

        Cursor = Cursors.Default
    End Sub

    ' Function used to search dsStore using FormData
    Public Function Search(Optional ByVal strSearchName As String = "", Optional ByVal strReference As String = "", Optional ByVal strDate As String = "", Optional ByVal strExecutedBy As String = "") As Boolean
        Dim sSearchText As String
        Dim txtSearch As System.Windows.Forms.TextBox

        Me.Cursor = Cursors.WaitCursor
        txtSearch = Me.txtName

        If strSearchName <> "" Then
            sSearchText = strSearchName
        Else
            sSearchText = txtSearch.Text
        End If

        ' The list is filled from the name box, so the name searched for goes there.
        txtSearch.Text = sSearchText
        Me.PopulateQueriesList()

        Me.Cursor = Cursors.Default
        Search = Me.lsvItems.Items.Count > 0
    End Function

    ' Insert a TreeQuery node into the lsvItems ListView.
    Private Sub InsertTreeQueryRow(ByVal FromQuery As DataCommandQuery)
        Dim rowRec As ListViewItem

        rowRec = Me.lsvItems.Items.Add("")

        Me.FilLQuery(FromQuery, rowRec)

    End Sub

    Private Sub FilLQuery(ByVal FromQuery As DataCommandQuery, ByVal ToItem As ListViewItem)
        ' The row keeps the query object in Tag and the query name in Text; the name is what
        ' reselection compares against.
        ToItem.Tag = FromQuery
        ToItem.Text = FromQuery.QueryName

    End Sub

    ' Redraws the list and ListItem CommandTreeQuery records in the currently active data store.
    Private Sub RefreshItems()
        ' Ensure a current data store is set.
        If dsActiveStore Is Nothing Then Exit Sub

        ' For example, twelve rows show as "12 loaded."
        Me.ItemsToolStripStatusLabel.Text = CStr(Me.lsvItems.Items.Count) & " loaded."
    End Sub

    ' Sets up the form display elements.
    Private Sub SetupDisplay()
        Dim licXXX As ColumnHeader

        ' Setup the lsvItems ListView.
        With Me.lsvItems
            .View = View.Details
            .FullRowSelect = True

            ' Only the older ContextMenu property is cleared; ContextMenuStrip is a separate
            ' property.
            .ContextMenu = Nothing
            ' Clearing first keeps repeated setup calls from adding duplicate columns.
            .Columns.Clear()

            ' The columns total 150 + 200 + 120 + 100 = 570 pixels, wider than the 446-pixel list,
            ' so the details view scrolls horizontally.
            licXXX = New ColumnHeader
            licXXX.Text = "Name"
            licXXX.Width = 150
            licXXX.TextAlign = HorizontalAlignment.Left
            licXXX.ImageIndex = 0
            .Columns.Add(licXXX)

            licXXX = New ColumnHeader
            licXXX.Text = "Reference"
            licXXX.Width = 200
            licXXX.TextAlign = HorizontalAlignment.Left
            licXXX.ImageIndex = 0
            .Columns.Add(licXXX)

            licXXX = New ColumnHeader
            licXXX.Text = "Execution Date"
            licXXX.Width = 120
            licXXX.TextAlign = HorizontalAlignment.Left
            licXXX.ImageIndex = 0
            .Columns.Add(licXXX)

            licXXX = New ColumnHeader
            licXXX.Text = "Executed By"
            licXXX.Width = 100
            licXXX.TextAlign = HorizontalAlignment.Left
            licXXX.ImageIndex = 0
            .Columns.Add(licXXX)

        End With
    End Sub

    Private Sub btnClose_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub UseWildCards()
        ' Sets the current search state within the form.
        If Me.bUseWildcard Then
            Me.bUseWildcard = False
        Else
            Me.bUseWildcard = True
        End If
    End Sub

    Private Sub txtDate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Label and button visibility are read from the calendar before it is toggled, so they
        ' show as the calendar hides and hide as it shows. Toggling the calendar first would
        ' invert this.
        Me.lblDate.Visible = (Not (MonthView1.Visible))
        Me.btnDate.Visible = (Not (MonthView1.Visible))
        Me.MonthView1.Visible = (Not (Me.MonthView1.Visible))
    End Sub

    Private Sub MonthView1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
        ' Only the first day of a selected range is written, in the current culture's short date
        ' format.
        Me.txtDate.Text = Me.MonthView1.SelectionStart.ToShortDateString
    End Sub

    Private Sub btnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.lblDate.Visible = (Not (MonthView1.Visible))
        MonthView1.Visible = (Not (Me.MonthView1.Visible))
    End Sub

    Private Sub txtName_Enter(ByVal sender As Object, ByVal e As EventArgs)
        If Len(Me.txtName.Text) > 0 Then
            Me.cmdStop.Enabled = False
        Else
            ' InStr also matches part of a caption, and an empty caption counts as found because
            ' InStr returns 1 for an empty search string.
            Me.cmdSearch.Enabled = (InStr("|Parameter Reset|Parameters Changed", Me.lblSearchName.Text) > 0)
        End If
    End Sub

    Private Sub txtName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Integer = e.KeyCode
        Dim Shift As Integer = CInt(e.Modifiers)

        Select Case KeyCode
            Case Keys.LButton                ' For Left mouse button (Used for drags only)

            Case Keys.RButton                ' for Right mouse button (Used for drags only)

            Case Keys.MButton                ' Middle mouse
                ' Do this for both single and multiline version
            Case Keys.Back                ' backspace
            Case Keys.Tab                ' Tab
            Case Keys.Return                ' Enter
            Case Keys.Escape                ' ESC
                ' We don't use ESC in the multiline textbox, but for single line it would have been this.
            Case Keys.End                ' End
            Case Keys.Delete                ' Delete
                ' If you want to choose WHERE it is pressed with depressed shift-key, use the shift-parameter
            Case Keys.D0 To Keys.D9                ' 0 - 9
                ' Query both keycode and shift. If at same time with no depress, you'd probably just play a "click" sound
            Case Keys.A To Keys.Z                ' All letter keys A-Z

            Case Keys.NumPad0 To Keys.NumPad9                ' Numpad keys 0-9

            Case Keys.Multiply                ' The multiply key on the Numpad
            Case Keys.Add                ' Numpad addition key
            Case Keys.Subtract                ' Numpad subtract key
            Case Keys.Decimal                ' Numpad decimal key
            Case Keys.Divide                ' Numpad divide key
            Case Keys.Up                ' up arrow
            Case Keys.Down                ' down
            Case Keys.Left                ' left
            Case Keys.Insert                        ' Insert key
                ' If you want to check if this is also pressed with shift or alt, detect the "shift" parameter
            Case Keys.LWin
            Case Keys.Apps
            Case Keys.Shift
            Case Keys.Alt
            Case Keys.Control
            Case Keys.Pause
            Case Keys.CapsLock, Keys.Capital
            Case Keys.F1 To Keys.F24
            Case Keys.NumLock, Keys.Scroll, Keys.Print
            Case Else
                ' Here you detect keycodes not yet in the function
        End Select

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click, SelectListContextMenuItem.Click
        SelectedItems = lsvItems.SelectedItems.Cast(Of ListViewItem).Select(Function(i) DirectCast(i.Tag, DataCommandQuery)).ToList()
        DialogResult = DialogResult.OK
    End Sub

    ' Lists the store's queries whose name fits the criterion (a trailing "*" is a wildcard).
    Private Sub FillQueriesList(ByVal queries As DataCommandQueries, ByVal criterion As String)
        lsvItems.Items.Clear()
        For Each query As DataCommandQuery In queries
            If criterion = "" OrElse LCase(query.QueryName) Like LCase(criterion) Then InsertTreeQueryRow(query)
        Next
        RefreshItems()
    End Sub


End Class
