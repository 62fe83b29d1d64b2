Imports MIROVAN.EnhControls
Imports MIROVAN.DataAssetEngine

Public Class InsertQueryForm
    Private mobjQueries As List(Of QueryList)
    Private mobjQueryType As InsertQueryForm.QueryTypes
    Private mstrSelectedItem As String

    Public Enum QueryTypes
        XQuery
        Python
    End Enum

    Public Property Queries() As List(Of QueryList)
        Set(ByVal value As List(Of QueryList))
            mobjQueries = value
        End Set
        Get
            Return mobjQueries
        End Get
    End Property

    Public Property QueryType() As QueryTypes
        Set(ByVal value As QueryTypes)
            mobjQueryType = value
        End Set
        Get
            Return mobjQueryType
        End Get
    End Property

    Public Property SelectedItem() As String
        Set(value As String)
            mstrSelectedItem = value
        End Set
        Get
            Return Me.mstrSelectedItem
        End Get
    End Property

    ''' <summary>
    ''' ItemActivate fires on double-click (or Enter), and both confirm through the same routine as
    ''' OK.
    ''' </summary>
    Private Sub lsvItems_DoubleClick(ID As Integer) Handles lsvItems.ItemActivate
        'Call the add tool button click event
        Call InsertItemToolStripMenuItem_Click(Me.lsvItems, EventArgs.Empty)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'Add the selected user command
        If Me.lsvItems.SelectedItems.Count > 0 Then
            ' The dialog closes only after this handler returns, so SelectedItem is still set in
            ' time. With nothing selected the dialog stays open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            'Get the selected item key - its value should be the sort order.
            Me.SelectedItem = Me.lsvItems.SelectedItems.Item(0).Name
        End If
    End Sub

    ''' <summary>
    ''' Cleared so the caller sees "" after a cancel.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click, ExitToolStripButton.Click, CancelToolStripMenuItem1.Click
        'Reset the values
        Me.SelectedItem = ""

        'Explicitly cancel here.  Don't rely on form designer property or data binding changes.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Queries and QueryType must be set before the dialog is shown.
    ''' </summary>
    Private Sub InsertQueryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Load the data
        Me.LoadData()
    End Sub

    Public Sub LoadData()

        ' The enum name forms the title, e.g. "Available Python Queries".
        Me.Text = "Available " & mobjQueryType.ToString() & " Queries"

        Call Me.FillQueriesList()

        Me.lsvItems.ContextMenuStrip = Me.mnuListView

        'Update lock and enabled status
        Call UpdateItems()
    End Sub

    Private Sub InsertItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertItemToolStripMenuItem.Click, btnInsert.Click
        'Add the selected user command
        If Me.lsvItems.SelectedItems.Count > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            'Get the selected item key - its value should be the sort order.
            Me.SelectedItem = Me.lsvItems.SelectedItems.Item(0).Name
        End If
    End Sub

    Private Sub FillQueriesList()
        'Purpose:  Populate a list with the XQueries after clearing it.

        Dim objListItem As EnhListViewItem
        Dim intKey As Integer

        'Perform initial checks
        If Me.mobjQueries Is Nothing Then Return

        ' Cleared before filling so a reload does not duplicate rows; a Nothing list returns first
        ' and leaves the old rows and count.
        Me.lsvItems.Items.Clear()

        'Loop through all found items
        For Each objQuery In mobjQueries

            intKey = objQuery.Key

            'Set the properties on this listview item
            objListItem = New EnhListViewItem(Me.lsvItems)
            ' The key is stored as text, so SelectedItem returns e.g. "7" for key 7 and the caller
            ' must parse it back.
            objListItem.Name = CStr(intKey)
            objListItem.Tag = CStr(intKey)

            objListItem.Text = objQuery.Name

            'Add the item to the list view control
            Me.lsvItems.Items.Add(objListItem)
        Next

        ' Counted after the loop, e.g. three queries show "Items: 3".
        Me.StatusStripItemCount.Text = "Items: " & Me.lsvItems.Items.Count.ToString()

    End Sub

    ''' <summary>
    ''' The static keeps one search window per dialog, reused on every click.
    ''' </summary>
    Private Sub ActivateSearch() Handles FindToolStripMenuItem.Click, FindToolStripButton.Click
        'Purpose:  Launch the search form

        Static frm As New frmSearchText

        'Make sure the form is created
        If frm Is Nothing OrElse frm.IsDisposed Then
            frm = New frmSearchText
        End If

        frm.lsvItems = Me.lsvItems
        frm.SmallIcons = Me.SmallIcons

        If Not frm.Visible Then
            'Show the form
            frm.Show()

        Else
            'Just bring the form back into focus
            frm.WindowState = FormWindowState.Normal
        End If

    End Sub

    ''' <summary>
    ''' The list's own printing, print preview, copy and CSV export; Refresh fills it again.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(sender As Object, e As EventArgs) Handles PrintToolStripButton.Click, btnPrintPreview.Click, CopyToolStripButton.Click, ExportListToolStripMenuItem.Click, RefreshToolStripButton.Click, RefreshListContextMenu.Click
        If sender Is PrintToolStripButton Then Me.lsvItems.Print()
        If sender Is btnPrintPreview Then Me.lsvItems.PrintPreview()
        If sender Is CopyToolStripButton Then Me.lsvItems.CopyText(vbCrLf, True)
        If sender Is ExportListToolStripMenuItem Then Me.lsvItems.ExportCSV()
        If sender Is RefreshToolStripButton OrElse sender Is RefreshListContextMenu Then Me.LoadData()
    End Sub

    Private Sub UpdateItems()
        'Purpose: Determine locks and enabled states

        If MyClass.Queries Is Nothing OrElse mobjQueries.Count <= 0 Then

        End If

    End Sub
End Class
