' Edits one data execution plan in a dialog: its name, description, command timeout, ordered list
' of queries and ordered list of outputs. A caller assigns a plan to DataExecutionPlan and then
' calls LoadData. LoadData clones that plan into a working copy and fills the name box, timeout
' combo, query list (ListView1) and output grid from the copy. The Add menus open select windows
' whose choices become new rows, and Refresh rebuilds a list from the copy. On OK the name is
' checked, then SaveData writes the rows back as plan items and output items numbered by row
' position, and copies the name, description and timeout. The dialog closes with OK once HasSaved
' is set, which only a SaveData that finished does.
Imports System.Data.Common
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetEngine.DataAssetProvider
Imports MIROVAN.DataReportEngine
Imports System.ServiceModel
Imports MIROVAN.ContentConvertor
Imports MIROVAN.DataConnect.Core


Partial Public Class frmDataExecutionPlan
    Inherits System.Windows.Forms.Form

#Region "  Controls  "

    Friend WithEvents SelectedDataOutputDownContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectedDataOutputEnabledContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedDataOutputDisabledContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectedDataOutputClearAllContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectedDataOutputRefreshContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataOutputsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DataOutputsEditContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataOutputsAddContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataOutputsRefreshContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataCommandsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DataCommandsEditContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataCommandsAddContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataCommandsRefreshContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataCommandsSelectAllContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataCommandsInvertSelectionContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectedDataOutputSelectAllContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedDataOutputInvertSelectionContextMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' LoadData turns the two query move entries off on every load through
    ''' ToggleDataCommandsMoveCommands.
    ''' </summary>
    Private WithEvents DataCommandsMoveTopContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataCommandsMoveBottomContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SelectedDataOutputTopContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SelectedDataOutputBottomContextMenu As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region "  Private Variables & Properties  "

    Private WithEvents TestDataExecutionPlan As DataAssetEngine.DataExecutionPlan


    Private WithEvents ExecutionProgress As frmExecutionProgress

    ''' <summary>
    ''' Reads and writes the GUID property, so ParentGUID and GUID are two names for the one value
    ''' held in mGUID.
    ''' </summary>
    Public Property ParentGUID() As String
        Get
            Return Me.GUID
        End Get
        Set(ByVal value As String)
            Me.GUID = value
        End Set
    End Property


    ''' <summary>
    ''' This starts as True and SaveData sets it to False once the save has succeeded.
    ''' </summary>
    Private mFolderChanged As Boolean = True
    Public Property FolderChanged() As Boolean
        Get
            Return Me.mFolderChanged
        End Get
        Set(ByVal value As Boolean)
            Me.mFolderChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Goes through the working copy, so it needs LoadData to have run: before that
    ''' DataExecutionPlan returns Nothing and reading or setting the ID throws
    ''' NullReferenceException. A value set after LoadData lands in the copy that SaveData later
    ''' fills in.
    ''' </summary>
    Public Property DataExecutionPlanID() As Integer
        Get
            Return Me.DataExecutionPlan.ID
        End Get
        Set(ByVal value As Integer)
            Me.DataExecutionPlan.ID = value
        End Set
    End Property

    ''' <summary>
    ''' Also works on the working copy, so the same LoadData precondition holds. Setting Nothing
    ''' falls into the empty first branch and keeps the stored GUID unchanged.
    ''' </summary>
    Public Property DataExecutionPlanGUID() As String
        Get
            Return Me.DataExecutionPlan.GUID
        End Get
        Set(ByVal value As String)
            '   Converted test for null to use TypeOf().Is instead of a "Try... Catch"
            If value Is Nothing Then
            ElseIf TypeOf value Is System.String Then
                Dim x As Guid
                ' TryParse accepts the usual Guid formats and ToString writes the hyphenated
                ' lowercase form, so "{0F8FAD5B-D9CB-469F-A165-70867728950E}" is stored as
                ' "0f8fad5b-d9cb-469f-a165-70867728950e".
                Dim xValid As Boolean = System.Guid.TryParse(value, x)
                If xValid Then
                    '   Then convert value.
                    Me.DataExecutionPlan.GUID = x.ToString
                Else
                    ' A string that is not a valid Guid clears GUID rather than keeping the
                    ' previous value.
                    Me.DataExecutionPlan.GUID = Nothing

                End If
            Else
                Me.DataExecutionPlan.GUID = Nothing

            End If
        End Set
    End Property

    Public Property DataExecutionPlan() As DataAssetEngine.DataExecutionPlan
        Get
            ' After a successful SaveData this returns the same copy, now holding the saved lists,
            ' name, description and timeout, which is how a caller reads the edited plan.
            Return Me.CurrentDataExecutionPlanCopy
        End Get
        Set(ByVal value As DataAssetEngine.DataExecutionPlan)
            ' This stores the plan given; the getter reads the working copy that LoadData makes
            ' of it, so assigning a plan does not change what is read back until LoadData.
            Me.DataExecutionPlanCopy = value
        End Set
    End Property


    Private mDefaultDataExecutionPlan As DataAssetEngine.DataExecutionPlan
    Public Property DefaultDataExecutionPlan() As DataAssetEngine.DataExecutionPlan
        Get
            Return Me.mDefaultDataExecutionPlan
        End Get
        Set(ByVal value As DataAssetEngine.DataExecutionPlan)
            Me.mDefaultDataExecutionPlan = value
        End Set
    End Property


    Private mOriginalData As DataAssetEngine.DataExecutionPlan
    Public Property OriginalData() As DataAssetEngine.DataExecutionPlan
        Get
            Return Me.mOriginalData
        End Get
        Set(ByVal value As DataAssetEngine.DataExecutionPlan)
            Me.mOriginalData = value
        End Set
    End Property


    ''' <summary>
    ''' LoadData sets this back to Nothing on each load.
    ''' </summary>
    Public Property SelectedDataCommandQueries As MIROVAN.UtilityLibrary.MyList

    Private mDataFilters As DataAssetEngine.DataSetFilters
    ''' <summary>
    ''' The Editor attribute makes a PropertyGrid open ScreenCollectionEditor for this collection in
    ''' place of the default collection editor.
    ''' </summary>
    <MIROVAN.UtilityLibrary.Title("Data Filter"),
     MIROVAN.UtilityLibrary.BaseName("TableName"),
     MIROVAN.UtilityLibrary.Type(GetType(DataAssetEngine.DataSetFilter)),
     System.ComponentModel.Editor(GetType(MIROVAN.UtilityLibrary.ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property DataFilters() As DataAssetEngine.DataSetFilters
        Get
            Return Me.mDataFilters
        End Get
        Set(ByVal value As DataAssetEngine.DataSetFilters)
            Me.mDataFilters = value
        End Set
    End Property

    Private mDataDistincts As DataAssetEngine.DataSetDistincts
    ''' <summary>
    ''' As with DataFilters, the Editor attribute routes PropertyGrid editing of this collection to
    ''' ScreenCollectionEditor.
    ''' </summary>
    <MIROVAN.UtilityLibrary.Type(GetType(DataAssetEngine.DataSetDistinct)),
     MIROVAN.UtilityLibrary.BaseName("TableName"),
     System.ComponentModel.Editor(GetType(MIROVAN.UtilityLibrary.ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor)),
     MIROVAN.UtilityLibrary.Title("Data Distinct")>
    Public Property DataDistincts() As DataAssetEngine.DataSetDistincts
        Get
            Return Me.mDataDistincts
        End Get
        Set(ByVal value As DataAssetEngine.DataSetDistincts)
            Me.mDataDistincts = value
        End Set
    End Property

#End Region

#Region "  Make public.  "

    Private mIsCopy As Boolean
    Public Property IsCopy() As Boolean
        Get
            Return Me.mIsCopy
        End Get
        Set(ByVal value As Boolean)
            Me.mIsCopy = value
        End Set
    End Property


    ''' <summary>
    ''' True only after a LoadData call that ran to its end without an exception.
    ''' </summary>
    Private mHasLoaded As Boolean
    Public Property HasLoaded() As Boolean
        Get
            Return Me.mHasLoaded
        End Get
        Set(ByVal value As Boolean)
            Me.mHasLoaded = value
        End Set
    End Property

    ''' <summary>
    ''' LoadData clears it and SaveData sets it only when every save step succeeded; cmdOK_Click
    ''' reads it to decide whether to close with OK.
    ''' </summary>
    Private mHasSaved As Boolean
    Public Property HasSaved() As Boolean
        Get
            Return Me.mHasSaved
        End Get
        Set(ByVal value As Boolean)
            Me.mHasSaved = value
        End Set
    End Property

#End Region

#Region "  Constructors / Destructors  "

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()


    End Sub

#End Region

#Region "  IBaseData Implementation  "

    ''' <summary>
    ''' Set True by CheckChanged, which runs after each Add that chose something; neither LoadData
    ''' nor SaveData changes it.
    ''' </summary>
    Private mIsDirty As Boolean
    Public Property IsDirty() As Boolean
        Get
            Return Me.mIsDirty
        End Get
        Set(ByVal value As Boolean)
            Me.mIsDirty = value
        End Set
    End Property

    Private mIsNew As Boolean
    Public Property IsNew() As Boolean
        Get
            Return Me.mIsNew
        End Get
        Set(ByVal value As Boolean)
            Me.mIsNew = value
        End Set
    End Property

#End Region

#Region "  Menu & Form Events  "

    Private Sub OnDataOutputsAddClick(e As Object, ac As EventArgs) Handles DataOutputsAddContextMenu.Click
        ' The outputs chosen in the select window join the plan's outputs.
        Using dialog As New frmSelectDataOutputs
            Dim chosen As IEnumerable = Nothing
            ' The select window drops its selection once closed, so it is read while it closes.
            AddHandler dialog.FormClosing, Sub() chosen = dialog.SelectedItems
            ' Recorded so that OnFormClosed can close the select window if this form closes while
            ' it is open; cleared again once the window is done.
            Me.LastScreen = dialog
            If dialog.ShowDialog(Me) = DialogResult.OK AndAlso chosen IsNot Nothing Then
                For Each output As DataOutput In chosen
                    ' Outputs already in the grid are not checked for, so choosing one that is
                    ' already listed adds a second row, and SaveDataOutputGrid then writes a
                    ' second output item for it.
                    Me.ucDataCommandsGrid.AddDataOutput(output)
                Next
                Me.CheckChanged()
            End If
            Me.LastScreen = Nothing
        End Using
    End Sub

    Private Sub OnDataCommandsAddClick(e As Object, ac As EventArgs) Handles DataCommandsAddContextMenu.Click
        ' The queries chosen in the select window join the plan's queries.
        Using dialog As New frmSelectDataQueries
            Me.LastScreen = dialog
            If dialog.ShowDialog(Me) = DialogResult.OK AndAlso dialog.SelectedItems IsNot Nothing Then
                For Each query As DataCommandQuery In dialog.SelectedItems
                    ' Each row keeps its query in Tag, and SaveScreen reads the GUID back from
                    ' that Tag with DirectCast. A query that is already listed gets a second row,
                    ' as with outputs.
                    Me.ListView1.Items.Add(New ListViewItem(query.QueryName) With {.Tag = query})
                Next
                Me.CheckChanged()
            End If
            Me.LastScreen = Nothing
        End Using
    End Sub

    Private Sub OnDataOutputsEditClick(e As Object, ac As EventArgs)
    End Sub

    Private Sub OnDataCommandsEditClick(e As Object, ac As EventArgs)
    End Sub

    Private Sub OnFormClosed(e As Object, ac As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.LastScreen Is Nothing Then Call Me.LastScreen.Close()

    End Sub

    Private Sub OnFormClosing(e As Object, ac As System.Windows.Forms.FormClosingEventArgs)
    End Sub

    ''' <summary>
    ''' Both menu entries share this handler; the sender, here named e, is compared by reference to
    ''' choose between select-all and invert.
    ''' </summary>
    Private Sub OnMenuItemClick(e As Object, ac As EventArgs) Handles DataCommandsSelectAllContextMenu.Click, DataCommandsInvertSelectionContextMenu.Click
        If e Is DataCommandsSelectAllContextMenu Then Me.SelectAllItems() Else Me.InvertItemSelection()
    End Sub

    ''' <summary>
    ''' Both lists are rebuilt from the working copy, so rows added with Add since the last SaveData
    ''' are dropped by a refresh.
    ''' </summary>
    Private Sub OnRefreshClick(e As Object, ac As EventArgs) Handles DataCommandsRefreshContextMenu.Click, DataOutputsRefreshContextMenu.Click
        ' The plan's queries, or outputs, as the plan keeps them.
        If e Is DataCommandsRefreshContextMenu Then Me.BindDataCommands() Else Me.BindDataOutputs()
    End Sub

    Private Sub ApplyMenuState()
    End Sub

    Private Sub ClearSelection()
    End Sub

    Private Sub SetupXmlEditor(e As ICSharpCode.XmlEditor.XmlEditorControl)
    End Sub

#End Region

#Region "  Check for changes.  "

    Public Function CheckChanged() As Boolean

        ' Every call marks the form dirty, and tells the caller the form has changed.
        Me.IsDirty = True
        Return Me.IsDirty

    End Function

#End Region

#Region "  Screen - Private & Public  "

    Private Sub ValidateInputs()
        ' Only warns and does not stop the caller, which is why cmdOK_Click tests the name again.
        ' Trim makes a name made only of spaces count as empty.
        If Me.txtName.Text.Trim = "" Then MessageBox.Show("Please enter a name for the Data Execution Plan.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub UpdateButtons()
    End Sub

    Private Sub RefreshMenus()
    End Sub

    Private Sub BindDataOutputs()
        ' PopulateDataOutputGrid clears the grid first, so calling this more than once does not
        ' duplicate rows.
        Me.ucDataCommandsGrid.PopulateDataOutputGrid()
    End Sub

    Private Sub BindDataCommands()
        ' The plan's items, in their order, name queries of its own list or else of the store.
        Me.ListView1.Items.Clear()
        ' ListView1 has already been cleared, so with no plan loaded the list stays empty.
        If Me.DataExecutionPlan Is Nothing Then Exit Sub
        ' If() falls back to the store's queries only when the plan's own collection is Nothing.
        ' An empty but present collection is used as it is, and then no query is found for any
        ' item.
        Dim queries As IEnumerable = If(CType(Me.DataExecutionPlan.DataCommandQueries, IEnumerable), AppData.DataAssetStore.DataCommandQueries)
        ' PlanItems must be set, since Cast on Nothing throws. Items show in ExecutionOrder, so
        ' orders 2, 0, 1 display as 0, 1, 2; OrderBy is stable, so items with equal orders keep
        ' their stored sequence.
        For Each item As DataExecutionPlanItem In Me.DataExecutionPlan.PlanItems.Cast(Of DataExecutionPlanItem).OrderBy(Function(i) i.ExecutionOrder)
            ' FirstOrDefault takes the first query with the item's GUID. An item whose GUID
            ' matches no query gives Nothing and is skipped, so it never becomes a row, and
            ' SaveScreen later leaves it out of the plan.
            Dim query As DataCommandQuery = queries.Cast(Of DataCommandQuery).FirstOrDefault(Function(q) q.GUID = item.DataCommandQueryGUID)
            If query IsNot Nothing Then Me.ListView1.Items.Add(New ListViewItem(query.QueryName) With {.Tag = query})
        Next
    End Sub

    Private Sub ResetExecutionState()
    End Sub

    Public Sub LoadData()
        Try
            ' Reloading starts by discarding the working copy. The reload then rebuilds it from
            ' the plan given to DataExecutionPlan.
            Me.CurrentDataExecutionPlanCopy = Nothing
            ' Because the old copy was cleared first, a Clone that throws leaves DataExecutionPlan
            ' returning Nothing rather than a plan from an earlier load.
            Me.CurrentDataExecutionPlanCopy = ObjectCopier.Clone(Me.DataExecutionPlanCopy)

            Me.SelectedDataCommandQueries = Nothing

            Me.HasLoaded = False

            ' Stays True for the whole load; the Finally block resets it even when a step throws.
            Me.InProcessUpdate = True

            Me.ucAssetDescription.Clear()

            Me.ListView1.BeginUpdate()
            Me.ListView1.Items.Clear()
            Me.ListView1.EndUpdate()

            ' The first Begin/End pair only wraps the clear. This second BeginUpdate is matched by
            ' the EndUpdate in Finally, so the rows BindDataCommands adds are drawn once, when the
            ' load ends.
            Me.ListView1.BeginUpdate()

            Me.DataOutputAttributes.Items.Clear()

            ' Move and edit entries start disabled on every load.
            Me.ToggleDataCommandsMoveCommands(False)
            Me.ToggleDataOutputsMoveItems(False)

            Me.ToggleDataCommandSpecificItems(False)

            ' At least one timeout entry must exist. On an empty list this throws, and the handler
            ' below reports it.
            Me.cboCommandTimeout.SelectedIndex = 0

            ' A schedule kept from an earlier load is dropped.
            Me.TimedExecutionSchedule = Nothing

            ' HasLoaded is set before the description, providers and grid are filled; the handler
            ' below clears it again if a later step fails.
            Me.HasLoaded = True
            ' Reset so that only a SaveData after this load can make cmdOK_Click close the window
            ' with OK.
            Me.HasSaved = False
            Me.InDesignMode = True

            If Not Me.DataExecutionPlan Is Nothing Then
                With Me.DataExecutionPlan
                    Me.ucAssetDescription.GridNameSpace = ""
                    Me.ucAssetDescription.GridName = ""
                    Me.ucAssetDescription.Value = .Description
                End With
            End If

            Me.PopulateDataExecutionPlanProviderComboBox()

            ' This fills the output grid a second time after BindDataOutputs;
            ' PopulateDataOutputGrid clears first, so the result is the same rows, not duplicates.
            Me.ucDataCommandsGrid.PopulateDataOutputGrid()

            ' Focus goes to the name box, the field that cmdOK_Click requires.
            Me.GotoLastView()
        Catch ex As Exception
            ' A load that stops part way has not loaded; the user is told why.
            Me.HasLoaded = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            Me.ListView1.EndUpdate()

            Me.InProcessUpdate = False
        End Try

    End Sub

    Private Sub PopulateQueries()
    End Sub

    Private Sub ShowPlan(Optional e As DataAssetEngine.DataExecutionPlan = Nothing)
    End Sub

    Private Sub ClearPlanItems()
    End Sub

    Private Function TryLoadPlanItem(ByRef e As DataAssetEngine.DataExecutionPlanItem, ac As System.Windows.Forms.ListViewItem) As Boolean
    End Function

    Private Sub ApplyPlan(Optional e As DataAssetEngine.DataExecutionPlan = Nothing)
    End Sub

    Private Sub RefreshPlanView()
    End Sub

#End Region

#Region "  Item Order & Selection  "

    Private Sub MoveSelectedUp()
    End Sub

    Private Sub MoveSelectedDown()
    End Sub

    Private Sub MoveSelectedToTop()
    End Sub

    Private Sub MoveSelectedToBottom()
    End Sub

    Private Sub EnableSelectedItems()
    End Sub

    Private Sub DisableSelectedItems()
    End Sub

    Private Sub ClearAllItems()
    End Sub

    Private Sub SelectAllItems()
        For Each item As ListViewItem In Me.ListView1.Items
            item.Selected = True
        Next
    End Sub

    Private Sub InvertItemSelection()
        For Each item As ListViewItem In Me.ListView1.Items
            item.Selected = Not item.Selected
        Next
    End Sub

    Private Sub UpdateDataFilters()
    End Sub

    Private Sub UpdateDataDistincts()
    End Sub

    Private Sub UpdateSaveState()
    End Sub

#End Region

#Region "  Save  "

    Public Sub SaveData()
        Try
            ' The edit mode picks which lists are written: DataCommand writes only the query list,
            ' while All and DataCommandQuery write both queries and outputs.
            Select Case Me.DataExecutionPlanEditMode
                Case DataExecutionPlanEditModeTypeEnum.DataCommand
                    Me.SaveScreen()
                Case DataExecutionPlanEditModeTypeEnum.All, DataExecutionPlanEditModeTypeEnum.DataCommandQuery
                    Me.SaveGridScreen()
            End Select

            ' Name, description and timeout are copied in every mode, after the lists, onto the
            ' same working copy.
            Me.SetProperties(Me.DataExecutionPlan)

            ' This is reached only if every step above succeeded. An exception leaves HasSaved and
            ' FolderChanged unchanged, and the user is told why.
            Me.FolderChanged = False
            Me.HasSaved = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveExecutionPlan(Optional e As DataAssetEngine.DataExecutionPlan = Nothing)
    End Sub

#End Region

#Region "  Schedules  "

    Private Sub OnScheduleAdded(e As DataAssetEngine.DataScheduleBase)
    End Sub

    Private Sub OnScheduleRemoved(e As DataAssetEngine.DataScheduleBase)
    End Sub

#End Region

#Region "  Members the screen drives  "

    Private mGUID As String
    Public Property GUID() As String
        Get
            Return Me.mGUID
        End Get
        Set(ByVal value As String)
            Me.mGUID = value
        End Set
    End Property

    ''' <summary>
    ''' The select window open over this one, if any.
    ''' </summary>
    Private LastScreen As System.Windows.Forms.Form

    ''' <summary>
    ''' The plan given to DataExecutionPlan, and the working copy that LoadData makes of it.
    ''' </summary>
    Private DataExecutionPlanCopy As DataAssetEngine.DataExecutionPlan
    ''' <summary>
    ''' LoadData sets this, DataExecutionPlan returns it, and SaveData writes into it.
    ''' </summary>
    Private CurrentDataExecutionPlanCopy As DataAssetEngine.DataExecutionPlan

    ''' <summary>
    ''' True while LoadData runs, including when it stops on an exception.
    ''' </summary>
    Private InProcessUpdate As Boolean
    Private InDesignMode As Boolean
    Private TimedExecutionSchedule As DataAssetEngine.DataScheduleBase

    Public Enum DataExecutionPlanEditModeTypeEnum
        All = 0
        DataCommand = 1
        DataCommandQuery = 2
    End Enum

    ''' <summary>
    ''' With the default All, SaveData writes both the query list and the output grid.
    ''' </summary>
    Public Property DataExecutionPlanEditMode As DataExecutionPlanEditModeTypeEnum = DataExecutionPlanEditModeTypeEnum.All

    Private Sub ToggleDataCommandsMoveCommands(ByVal enabled As Boolean)
        Me.DataCommandsMoveTopContextMenu.Enabled = enabled
        Me.DataCommandsMoveBottomContextMenu.Enabled = enabled
    End Sub

    Private Sub ToggleDataOutputsMoveItems(ByVal enabled As Boolean)
        ' Turns the outputs' Edit entry on or off.
        Me.DataOutputsEditContextMenu.Enabled = enabled
    End Sub

    Private Sub ToggleDataCommandSpecificItems(ByVal enabled As Boolean)
        Me.DataCommandsEditContextMenu.Enabled = enabled
    End Sub

    ''' <summary>
    ''' Shows the plan's name, timeout, queries and outputs.
    ''' </summary>
    Private Sub PopulateDataExecutionPlanProviderComboBox()
        If Me.DataExecutionPlan Is Nothing Then Exit Sub
        Me.txtName.Text = Me.DataExecutionPlan.PlanName
        ' A timeout of zero or less keeps the first entry that LoadData selected. A positive
        ' timeout is written to the combo's text, so 30 becomes "30", even when the list has no
        ' such entry.
        If Me.DataExecutionPlan.CommandTimeout > 0 Then Me.cboCommandTimeout.Text = CStr(Me.DataExecutionPlan.CommandTimeout)
        Me.BindDataCommands()
        Me.BindDataOutputs()
    End Sub

    Private Sub GotoLastView()
        Me.ActiveControl = Me.txtName
    End Sub

    ''' <summary>
    ''' The plan's queries, in the list's order, become its items.
    ''' </summary>
    Private Sub SaveScreen()
        ' Builds a fresh collection and replaces PlanItems, so items that never became rows, such
        ' as those whose query was not found, are removed from the plan.
        Dim items As New DataExecutionPlanItems(Me.DataExecutionPlan)
        For Each row As ListViewItem In Me.ListView1.Items
            ' ExecutionOrder is the row's index, so three rows get 0, 1 and 2 in screen order.
            ' Every item is saved enabled, whatever state it had before.
            items.Add(New DataExecutionPlanItem(DirectCast(row.Tag, DataCommandQuery).GUID) With {.ExecutionOrder = row.Index, .IsEnabled = True})
        Next
        Me.DataExecutionPlan.PlanItems = items
    End Sub

    ''' <summary>
    ''' The plan's queries and outputs, in the lists' order.
    ''' </summary>
    Private Sub SaveGridScreen()
        Me.SaveScreen()
        ' Outputs are written into the same working copy after the queries.
        Me.ucDataCommandsGrid.SaveDataOutputGrid(Me.DataExecutionPlan)
    End Sub

    Private Sub SetProperties(ByVal plan As DataAssetEngine.DataExecutionPlan)
        ' The trimmed name is stored, so "  Nightly  " saves as "Nightly".
        plan.PlanName = Me.txtName.Text.Trim
        plan.Description = Me.ucAssetDescription.Value
        ' Text that is not numeric leaves the timeout as it was. CInt rounds halves to even, so
        ' "30.5" saves 30 and "31.5" saves 32. Text such as "99999999999" passes IsNumeric but
        ' makes CInt overflow, and SaveData then reports the error without setting HasSaved.
        If IsNumeric(Me.cboCommandTimeout.Text) Then plan.CommandTimeout = CInt(Me.cboCommandTimeout.Text)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' A plan needs a name; without one the window stays open.
        Me.ValidateInputs()
        If Me.txtName.Text.Trim = "" Then Exit Sub
        Me.SaveData()
        ' HasSaved is set only by a SaveData that finished, so a failed save keeps the window open
        ' unless an earlier save since LoadData succeeded.
        If Me.HasSaved Then Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Copies a plan for editing: a new plan object holding the same values.
    ''' </summary>
    Private NotInheritable Class ObjectCopier
        Public Shared Function Clone(ByVal plan As DataAssetEngine.DataExecutionPlan) As DataAssetEngine.DataExecutionPlan
            ' DirectCast throws InvalidCastException if the library returns an object of another
            ' type; in LoadData that is caught and reported.
            Return DirectCast(MIROVAN.UtilityLibrary.EngineClassBase.Clone(plan), DataAssetEngine.DataExecutionPlan)
        End Function
    End Class

    ''' <summary>
    ''' The plan's description box.
    ''' </summary>
    Friend Class AssetDescriptionBox
        Inherits System.Windows.Forms.TextBox

        Public Property GridNameSpace As String
        Public Property GridName As String

        ''' <summary>
        ''' Value is only another name for Text; GridNameSpace and GridName are stored but not read
        ''' by this class.
        ''' </summary>
        Public Property Value As String
            Get
                Return Me.Text
            End Get
            Set(ByVal value As String)
                Me.Text = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The plan's outputs, each row holding its DataOutput.
    ''' </summary>
    Friend Class DataOutputGrid
        Inherits System.Windows.Forms.ListView

        ''' <summary>
        ''' Lists the outputs of the plan's output items (read from its data folder the first time).
        ''' </summary>
        Public Sub PopulateDataOutputGrid()
            Me.Items.Clear()
            ' The grid finds its plan through the form it sits on, so it must be placed on a
            ' frmDataExecutionPlan. On another form DirectCast throws, and outside any form
            ' FindForm gives Nothing, so the property read throws.
            Dim plan As DataAssetEngine.DataExecutionPlan = DirectCast(Me.FindForm(), frmDataExecutionPlan).DataExecutionPlan
            If plan Is Nothing Then Exit Sub
            ' LoadDataOutputs is called only while DataOutputItems is Nothing; after that the
            ' collection already on the plan is reused.
            If plan.DataOutputItems Is Nothing Then plan.LoadDataOutputs()
            For Each item As DataOutputItem In plan.DataOutputItems.Cast(Of DataOutputItem).OrderBy(Function(i) i.ExecutionOrder)
                ' Outputs are looked up in the application store, not in the plan. An item whose
                ' GUID matches none is skipped, and so is left out the next time
                ' SaveDataOutputGrid writes the grid back.
                Dim output As DataOutput = AppData.DataAssetStore.DataOutputs.Cast(Of DataOutput).FirstOrDefault(Function(o) o.GUID = item.DataOutputGUID)
                If output IsNot Nothing Then Me.AddDataOutput(output)
            Next
        End Sub

        Public Sub AddDataOutput(ByVal output As DataOutput)
            ' Each row keeps its output in Tag, which SaveDataOutputGrid reads back with
            ' DirectCast.
            Me.Items.Add(New ListViewItem(output.OutputName) With {.Tag = output})
        End Sub

        Public Sub SaveDataOutputGrid(ByVal plan As DataAssetEngine.DataExecutionPlan)
            ' A new collection replaces DataOutputItems, numbered by row index as in SaveScreen,
            ' so two rows save as orders 0 and 1.
            Dim items As New DataOutputItems(plan)
            For Each row As ListViewItem In Me.Items
                items.Add(New DataOutputItem(DirectCast(row.Tag, DataOutput).GUID) With {.ExecutionOrder = row.Index})
            Next
            plan.DataOutputItems = items
        End Sub
    End Class

#End Region

End Class
