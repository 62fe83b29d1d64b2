Imports MIROVAN.DataConnect.Core

Partial Public Class frmDataAdmin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every partial declaration of frmDataAdmin must agree on the base class given here.
    ''' Another part of the class may repeat Inherits System.Windows.Forms.Form but may not name
    ''' a different base.
    ''' </summary>
    Private Sub InitializeLayout()
    End Sub

    Private Sub InitializeControls()
    End Sub

    ''' <summary>
    ''' The sender and EventArgs signature matches EventHandler. This handler, and the others
    ''' with that signature, can be bound to any event using that delegate, or a compatible one
    ''' through relaxed conversion.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleExportClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleRefreshClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Both parameters are Optional and default to False. A bare SetButtonsEnabled() call
    ''' passes enabled = False and visible = False. Callers that want either one True must pass
    ''' it by position or by name.
    ''' </summary>
    Private Sub SetButtonsEnabled(Optional ByVal enabled As Boolean = False, Optional ByVal visible As Boolean = False)
    End Sub

    Private Sub HandleCloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSaveClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDeleteClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Takes no arguments and returns nothing, so a call has no input it depends on and leaves
    ''' no result to check.
    ''' </summary>
    Private Sub RefreshTree()
    End Sub

    Private Sub HandleBrowseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' userInterfaceOnly is Optional with a default of False, so a call that passes only the
    ''' export type gets False. exportType is a DataExportTypes value from
    ''' MIROVAN.DataConnect.Core.
    ''' </summary>
    Private Sub ShowExportOptions(ByVal exportType As DataExportTypes, Optional ByVal userInterfaceOnly As Boolean = False)
    End Sub

    Private Sub HandleNewClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleEditClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSearchClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleClearClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSelectAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandlePrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleCopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandlePasteClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleUndoClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleRedoClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleHelpClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleAboutClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleActionClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleConnectClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDisconnectClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleStartClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleStopClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandlePauseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleResumeClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleNextPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandlePreviousPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleFirstPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleLastPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub UpdateNavigation()
    End Sub

    Private Sub HandleFilterChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSortClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleGroupClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleMoveUpClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleMoveDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleAddColumnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleRemoveColumnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleValidateClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleApplyClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleOkClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleResetClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleLockClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleUnlockClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleHoverChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Declared with EventArgs rather than KeyEventArgs. Visual Basic's relaxed delegate
    ''' conversion still lets it bind to KeyDown, but key data can then be read only by casting
    ''' e. The same applies to HandleKeyUp.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleKeyUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDragDrop2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleImportAssetClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleResize(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The TreeNodeMouseClickEventArgs parameter limits this handler, and the next four, to
    ''' events that raise that argument type. An event whose delegate passes only EventArgs
    ''' cannot be bound to them.
    ''' </summary>
    Private Sub HandleTreeNodeClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTreeNodeDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTreeNodeRightClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    ''' <summary>
    ''' The argument type here is TreeNodeMouseClickEventArgs. That holds even though the name
    ''' suggests a selection event.
    ''' </summary>
    Private Sub HandleTreeNodeSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTreeNodeCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTabPageEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleEditorExitFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTabPageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LoadDataSources()
    End Sub

    Private Sub HandleDataSourceClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTableSelected(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleViewChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleLoadStepWizardClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleGridRowEnter2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ApplyLayout()
    End Sub

    Private Sub HandleProgressUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ResetLayout()
    End Sub

    Private Sub HandleClearBackupClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleConnectionLost(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleExportRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleWarningShown(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleStatusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleExportCompleted(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleImportCompleted(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleQueryExecuted(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleExportDropDownItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleColumnResized(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSplitterMoved(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleScrollChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleZoomChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleFocusGained(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDescriptionClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' TabControlCancelEventArgs carries Cancel. The body never sets it, so the pending tab
    ''' change always goes ahead.
    ''' </summary>
    Private Sub HandleTabSelecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
    End Sub

    ''' <summary>
    ''' Nested in the form, so code outside refers to it as frmDataAdmin.DataViews. An
    ''' uninitialized DataViews field or variable holds 0, which is DataTable.
    ''' </summary>
    Public Enum DataViews As Integer
        ''' <summary>
        ''' The values are set explicitly, so reordering or inserting members does not renumber
        ''' them. Any Integer can still be cast to DataViews without error, so a stored or
        ''' converted value outside 0 to 2 is not rejected by the type.
        ''' </summary>
        DataTable = 0
        DataSet = 1
        DataTree = 2
    End Enum

End Class
