' Shows the current data store's connection details, its encryption quality and the application's
' running system log in one window, and lets the user print, save, empty or back up that store. On
' load the fields are filled from AppData.DataAssetStore and the log view is seeded from the
' shared event log. The view is then kept current through the shared LogUpdated event until the
' form closes and detaches its handler. Print, preview and page setup share one lazily made
' PrintDocument: printPrintContent snapshots the fields and log into a list of lines, and
' PrintPageLines walks that list page by page through a shared index. Other menu and toolbar items
' open the settings, schedules, backup, licence and help windows.
Imports Microsoft.Win32
Imports System.Globalization.NumberStyles
Imports System.Globalization.CultureInfo
Imports System.IO
Imports System.EventArgs
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEnginePro.Core
Imports MIROVAN.DataEnginePro
Imports MIROVAN.ContentEditor
Imports MIROVAN.ContentConvertor
Imports System.Drawing.Printing
Imports MIROVAN.EnhControls

Imports System.Drawing.Color
Imports MIROVAN.IndigoDQM.Resources
Imports MIROVAN.DataEncryptTool
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Services.Description

Public Class frmSystemStatus

#Region "Variables"

    Private PreventChange As Boolean
    ''' <summary>
    ''' Made once by GetPrintDocument and then reused by preview, print and page setup, so page
    ''' settings chosen in Page Setup carry over to later prints from this window.
    ''' </summary>
    Private doc As PrintDocument
    ''' <summary>
    ''' Printer settings kept after Page Setup is confirmed; GetPrintDocument applies them only when
    ''' it creates the document.
    ''' </summary>
    Private printsettings As PrinterSettings
    Public WithEvents AppEvents As AppEvents

#End Region

#Region "Settings"

    Private Sub cmdSettings_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)

    End Sub


    Private Sub SaveSettings(ByVal e As System.Object, ByVal ac As System.EventArgs)

    End Sub


    ''' <summary>
    ''' The log event is shared and outlives this form, so its handler must be removed here;
    ''' otherwise the event would keep a reference to the closed form and later log lines would try
    ''' to update disposed controls.
    ''' </summary>
    Private Sub frmSystemStatus_FormClosed(ByVal e As System.Object, ByVal ac As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler Global.MIROVAN.IndigoDQM.AppEvents.LogUpdated, AddressOf LogUpdated
        Me.AppEvents.Dispose()
        Me.AppEvents = Nothing
    End Sub


    Private Sub frmSystemStatus_Load(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles MyBase.Load
        Call LoadProperties()
        ' The system log so far, and each line logged while the window is open.
        Me.txtSystemLog.Text = Global.MIROVAN.IndigoDQM.AppEvents.EventLog.ToString()
        ' Attached after the text is filled, so lines arriving later are appended to the snapshot
        ' rather than being replaced by it.
        AddHandler Global.MIROVAN.IndigoDQM.AppEvents.LogUpdated, AddressOf LogUpdated
    End Sub

    ''' <summary>
    ''' Handler of the shared LogUpdated event, which may be raised from any thread. A call off the
    ''' UI thread is posted with BeginInvoke to run this same method on the form's thread, and then
    ''' returns without waiting. Each message becomes one line ending in CRLF.
    ''' </summary>
    Private Sub LogUpdated(ByVal msg As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf LogUpdated), msg)
            Return
        End If
        Me.txtSystemLog.Text &= msg & vbCrLf
    End Sub

    ''' <summary>
    ''' The data store connection's fields, its status and its encryption password's quality.
    ''' </summary>
    Private Sub LoadProperties()
        ' Reads every field again on each call, so Refresh and DeleteStore can call it to show the
        ' store's current state.
        Dim store = AppData.DataAssetStore
        Me.txtName.Text = store.DatabaseName
        Me.txtType.Text = store.DataSourceType.ToString()
        Me.txtReference.Text = store.Reference
        Me.txtServer.Text = store.DataServerName
        Me.txtOrganization.Text = store.Organization
        Me.txtDescription.Text = store.Description
        Me.txtActivatedDate.Text = store.ActivatedDate.ToString()
        Me.txtActivatedCount.Text = store.ActivatedCount.ToString()
        Me.txtStatus.Text = If(store.IsActive, "Active", "Inactive")
        ' Runs after the text fields are set; it is public, so it can also be called on its own.
        Call SetPasswordQuality()
    End Sub

#End Region

#Region "Data Store Methods"

    Public Sub LoadData()
        ' Restores the normal cursor and lets pending window messages run so the form repaints.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The store's details and the system log, as they print, in the print preview.
    ''' </summary>
    Private Sub PreviewStore()
        ' The lines are built before the dialog opens, so the preview shows the fields and log as
        ' they stand at this moment, not lines logged later.
        Call printPrintContent(Me.GetPrintDocument())
        Using preview As New PrintPreviewDialog
            preview.Document = Me.doc
            preview.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Once the user agrees, deletes every item the data store holds (queries, sources, reports,
    ''' plans, outputs, schedules and folders) and keeps the emptied store.
    ''' </summary>
    Private Sub DeleteStore()
        Dim store = AppData.DataAssetStore
        ' Any answer but Yes, including closing the box, returns and leaves the store untouched.
        If MessageBox.Show(Me, "Delete every item of the data store " & store.GetDataName() & "?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then Return
        store.Clear()
        ' Save comes after Clear so that the emptied state is what gets stored.
        store.Save()
        Global.MIROVAN.IndigoDQM.AppEvents.OnLogUpdated("Data store " & store.GetDataName() & " emptied")
        ' Refills the fields so the window shows the store after the change.
        Call LoadProperties()
    End Sub

    ''' <summary>
    ''' The window's print document, made on first use with the printer settings chosen so far.
    ''' </summary>
    Private Function GetPrintDocument() As PrintDocument
        ' Created on first use only; later calls return the same document with whatever settings
        ' it has gathered.
        If Me.doc Is Nothing Then
            Me.doc = New PrintDocument
            Me.doc.DocumentName = Me.Text
            ' Settings from an earlier Page Setup apply only here, at creation; with none, the new
            ' document keeps its default printer settings.
            If Me.printsettings IsNot Nothing Then Me.doc.PrinterSettings = Me.printsettings
        End If
        Return Me.doc
    End Function

    Private Sub ResizeMe()
    End Sub

#End Region

#Region "File and Toolbar Methods"

    'File and toolbar menu options

    ''' <summary>
    ''' A file the user chooses (a store saved as XML, a log), shown in the log view.
    ''' </summary>
    Private Sub OpenMenu() Handles mnuFileOpen.Click, OpenToolStripButton.Click, OpenListContextMenuItem.Click
        Using dialog As New System.Windows.Forms.OpenFileDialog
            dialog.Filter = "XML files (*.xml)|*.xml|Log files (*.log;*.txt)|*.log;*.txt|All files (*.*)|*.*"
            ' Cancel returns here; the Using block still disposes the dialog, and the cursor was
            ' never changed.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Me.Cursor = Cursors.WaitCursor
            ' The file's text replaces the log view; new log lines are still appended after it,
            ' and Refresh brings back the system log.
            Me.txtSystemLog.Text = File.ReadAllText(dialog.FileName)
        End Using
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The data store's items, saved as one XML file the user names.
    ''' </summary>
    Private Sub SaveMenu() Handles mnuFileSave.Click, SaveToolStripButton.Click, SaveListContextMenuItem.Click
        Using dialog As New System.Windows.Forms.SaveFileDialog
            dialog.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            ' Suggests the store's name plus .xml as the file name.
            dialog.FileName = AppData.DataAssetStore.GetDataName() & ".xml"
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Me.Cursor = Cursors.WaitCursor
            AppData.DataAssetStore.SaveXML(dialog.FileName)
        End Using
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub DeleteMenu() Handles DeleteToolStripButton.Click
        ' Confirmation and the reload of the fields happen inside DeleteStore; here only the
        ' cursor is reset.
        Call DeleteStore()
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Events"

    Private Sub RTBTextChanged(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles txtSystemLog.Click

    End Sub

    Private Sub LetterCase(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub RecordCursorLocation(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub RestrictedItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub frmSystem_ImportFile(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub ShortcutMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DropDownColor_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub mnuFilePrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrintPreview.Click, PrintPreviewToolStripButton.Click
        Call PrintPreviewMenu()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, PrintToolStripButton.Click
        ' The store's details and the system log, on the printer the user chooses.
        Call printPrintContent(Me.GetPrintDocument())
        ' The content is built before the dialog opens, so the same lines print whichever printer
        ' is chosen; nothing prints unless the user confirms.
        Using dialog As New PrintDialog
            dialog.Document = Me.doc
            If dialog.ShowDialog(Me) = DialogResult.OK Then Me.doc.Print()
        End Using
    End Sub

    Private Sub mnuFilePageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePageSetup.Click
        Using dialog As New PageSetupDialog
            dialog.Document = Me.GetPrintDocument()
            ' On OK, the document's printer settings are kept in printsettings for
            ' GetPrintDocument.
            If dialog.ShowDialog(Me) = DialogResult.OK Then Me.printsettings = Me.doc.PrinterSettings
        End Using
    End Sub

    Private Sub frmSystemStatus_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmSystemStatus_Deactivate(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ShowButtonText(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlg As System.Windows.Forms.ColorDialog

        dlg = New System.Windows.Forms.ColorDialog

        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmSystemStatus_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmSystemStatus_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditCopy_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuEditCopy.Click, CopyListContextMenuItem.Click
        ' The text selected in the log view.
        Me.txtSystemLog.Copy()
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuEditSelectAll.Click, TextSelectToolStripMenuItem.Click
        Me.txtSystemLog.SelectAll()
    End Sub

    Private Sub mnuViewHideStatusBar_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuViewHideStatusBar.Click
        ' Checked means the status bar is shown; each click flips both together.
        Me.mnuViewHideStatusBar.Checked = Not Me.mnuViewHideStatusBar.Checked
        Me.StatusStrip1.Visible = Me.mnuViewHideStatusBar.Checked
    End Sub

    Private Sub mnuViewRefresh_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuViewRefresh.Click, RefreshToolStripButton.Click
        Call LoadProperties()
    End Sub

#End Region

#Region "Printing Functions"

    ''' <summary>
    ''' Sets the document to print the store's details and the system log, line after line, page
    ''' after page.
    ''' </summary>
    Private Sub printPrintContent(ByVal sender As PrintDocument)
        Dim lines As New List(Of String)
        lines.Add(Me.Text)
        lines.Add("")
        ' labels and values are paired by index and must keep the same length and order. The loop
        ' runs over labels, so each label's text is followed by a space and the text of the box at
        ' the same position.
        Dim labels As Label() = {Me.lblName, Me.lblType, Me.lblReference, Me.lblServer, Me.lblOrganization, Me.lblDescription, Me.lblActivatedDate, Me.lblActivatedCount, Me.lblStatus}
        Dim values As TextBox() = {Me.txtName, Me.txtType, Me.txtReference, Me.txtServer, Me.txtOrganization, Me.txtDescription, Me.txtActivatedDate, Me.txtActivatedCount, Me.txtStatus}
        For index As Integer = 0 To labels.Length - 1
            lines.Add(labels(index).Text & " " & values(index).Text)
        Next
        ' The quality and encryption lines come from labels that SetPasswordQuality fills.
        lines.Add(Me.lblQuality.Text & " " & Me.lblPercentQuality.Text)
        lines.Add(Me.Label41.Text & " " & Me.lblDataEncryption.Text)
        lines.Add("")
        lines.Add(Me.tabLog.Text)
        ' CRLF is first turned into LF so that both line endings split the same way. For example,
        ' a text of a, CRLF, b, CRLF gives the entries a, b and an empty one, because the log
        ' handler ends every line with CRLF.
        lines.AddRange(Me.txtSystemLog.Text.Replace(vbCrLf, vbLf).Split(ChrW(10)))

        ' The page handler reads these two fields; printLine is reset so each new preview or print
        ' starts at the first line.
        Me.printLines = lines
        Me.printLine = 0
        ' Removing before adding keeps exactly one handler on the reused document. With two
        ' handlers, each would draw and advance printLine, and lines would be skipped. Removing a
        ' handler that is not attached does nothing.
        RemoveHandler sender.PrintPage, AddressOf PrintPageLines
        AddHandler sender.PrintPage, AddressOf PrintPageLines
    End Sub

    ''' <summary>
    ''' The lines to print and the index of the next one, shared across PrintPage calls so each page
    ''' resumes where the previous one stopped.
    ''' </summary>
    Private printLines As List(Of String)
    Private printLine As Integer

    Private Sub PrintPageLines(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Using font As New Font("Monospace", 9)
            ' Lines are stacked down from the top margin, each moved down by the font's height in
            ' the page's graphics units.
            Dim y As Single = ev.MarginBounds.Top
            Dim height As Single = font.GetHeight(ev.Graphics)
            ' A line is drawn only if it fits entirely above the bottom margin. With top 100,
            ' bottom 1000 and height 15, lines start at 100, 115 and so on up to 985, so 60 lines
            ' fit on the page and the 61st waits for the next page.
            While Me.printLine < Me.printLines.Count AndAlso y + height <= ev.MarginBounds.Bottom
                ev.Graphics.DrawString(Me.printLines(Me.printLine), font, Brushes.Black, ev.MarginBounds.Left, y)
                y += height
                Me.printLine += 1
            End While
        End Using
        ' More pages are requested while lines remain. After the last page the index returns to 0,
        ' so the preview dialog, or a print after a preview, can render the document again from
        ' the start.
        ev.HasMorePages = Me.printLine < Me.printLines.Count
        If Not ev.HasMorePages Then Me.printLine = 0
    End Sub

    Private Sub PrintPreviewMenu()
        Call PreviewStore()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Tools Menu Events"

    Private Sub ToolsItemSettingsAndOptions_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles ToolsItemSettingsAndOptions.Click, OptionsToolStripButton.Click
        AppUI.ShowSettingsAndOptions(Me)
    End Sub

    Private Sub ShowExecutionSchedules_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuViewExecutionSchedules.Click, ExecutionSchedulesToolStripButton.Click
        AppUI.ShowExecutionSchedules()
    End Sub

    ''' <summary>
    ''' The data store's connection (a new, empty database makes a new store) in the Settings &amp;
    ''' Options window, as the main window's Data Stores items open it.
    ''' </summary>
    Private Sub ToolsItemDataStores_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles ToolsItemDataStores.Click, DataStoresToolStripButton.Click, NewDataStoreToolStripButton.Click
        ' Opens the settings window at the data store page; the New Data Store button uses this
        ' same page.
        AppUI.ShowSettingsAndOptions(Me, GetType(OptionsDataStore))
    End Sub

    Private Sub ToolsItemDataStoreSource_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles ToolsItemDataStoreSource.Click
        AppUI.ShowSettingsAndOptions(Me, GetType(OptionsDataStore))
    End Sub

    Private Sub NewMDBDataStoreToolStripMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub SystemReportToolStripMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles SystemReportToolStripMenuItem.Click, SystemReportToolStripButton.Click
        ' The report of the store's details and the system log, as it prints.
        Call PrintPreviewMenu()
    End Sub

    Private Sub ExitMenu() Handles mnuFileExit.Click, mnuFileClose.Click, ExitToolStripButton.Click
        Me.Cursor = Cursors.Default
        ' Closing raises FormClosed, which detaches the log handler.
        Me.Close()
    End Sub

    Private Sub UpdateStatus(ByVal message As String)
    End Sub

    Private Sub ToolStripMenuBackupDataStore_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles ToolStripMenuBackupDataStore.Click, ToolStripMenuRestoreDataStore.Click
        ' One handler serves both Backup and Restore; the form receives the current store and
        ' opens modeless, owned by this window.
        Dim form As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataStore = AppData.DataAssetStore}
        form.Show(Me)
    End Sub

    Private Sub ToolStripMenuRestoreDataStore_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

#End Region

#Region "Help and List Methods"

    Private Sub HelpContentsMenu()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OpenListContextMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Clear: the log view starts empty (the system log itself stays; Clean Log empties it).
    ''' </summary>
    Private Sub ClearListContextMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuFileClear.Click, ClearListContextMenuItem.Click
        Me.txtSystemLog.Text = ""
    End Sub

    Private Sub CopyListContextMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub WebPageMIROVANSoftware()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SaveListContextMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub RefreshListContextMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles RefreshListContextMenuItem.Click
        ' The system log kept so far, in the log view again.
        Me.txtSystemLog.Text = Global.MIROVAN.IndigoDQM.AppEvents.EventLog.ToString()
    End Sub

    ''' <summary>
    ''' Sends the view's text rather than the stored log, so a cleared view, or one showing an
    ''' opened file, is sent as it stands; the machine name marks the subject.
    ''' </summary>
    Private Sub ListContextMenuItem12_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuSendSystemLog.Click, ListContextMenuItem12.Click
        ' The log view's text in a new e-mail message, as the main window's Send does.
        MIROVAN.UtilityLibrary.Email.Send(Subject:="System Log " & Environment.MachineName, MessageBody:=Me.txtSystemLog.Text)
    End Sub

    Private Sub mnuHelpContents_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub mnuHelpIndex_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub mnuHelpSearch_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub mnuHelpReadMe_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub mnuHelpTechSupport_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub mnuHelpMIROVAN_Click(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    Private Sub mnuHelpHardwareID_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    Private Sub mnuHelpLicenseInfo_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuHelpLicenseInfo.Click
        Dim license As New LicenseDialog.LicenseForm
        license.Show(Me)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles mnuHelpAbout.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
    End Sub

    Private Sub tmrStatusBar_Tick(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

#End Region

#Region "Quality Methods"

    Public Sub SetPasswordQuality()
        Dim encryption As MIROVAN.UtilityLibrary.DataEncryption = AppData.DataAssetStore.DataEncryption
        ' No encryption counts as quality 0 and is described as None.
        Dim quality As Integer = If(encryption Is Nothing, 0, encryption.Quality)
        ' The bar's value is kept within its Minimum and Maximum while the label shows the raw
        ' number. For example, quality 120 on a 0 to 100 bar gives a full bar and 120%.
        Me.QualityBar.Value = Math.Max(Me.QualityBar.Minimum, Math.Min(Me.QualityBar.Maximum, quality))
        Me.lblPercentQuality.Text = quality & "%"
        Me.lblDataEncryption.Text = If(encryption Is Nothing, "None", "AES, " & encryption.PasswordSource.ToString() & " password (" & encryption.Length & " characters)")
    End Sub

    Private Sub CleanDatastoreMenu(ByVal e As System.Object, ByVal ac As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Clean Log: the system log kept so far, and its view, start empty again.
    ''' </summary>
    Private Sub CleanToolStripMenuItem_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles CleanToolStripMenuItem.Click
        Global.MIROVAN.IndigoDQM.AppEvents.EventLog.Clear()
        Me.txtSystemLog.Text = ""
    End Sub

    Private Sub CleanToolStripButton_Click(ByVal e As System.Object, ByVal ac As System.EventArgs) Handles CleanToolStripButton.Click
        ' The toolbar button shares the menu item's behaviour by forwarding its sender and
        ' arguments.
        Call CleanToolStripMenuItem_Click(e, ac)
    End Sub

#End Region

End Class
