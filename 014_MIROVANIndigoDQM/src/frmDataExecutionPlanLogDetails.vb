' Shows one execution plan log entry in a read-only detail form. It can also preview that entry as
' a report or wipe every stored plan log. On the first Load, LoadData clears the fields and
' fetches the log whose ID the caller placed in LogID through the shared mClient.
' CopyPropertiesFromObject then fills text boxes, XML editors, icons and label visibility from it.
' The IsDirty flag is mirrored to ParentObject and decides whether closing prompts to save. The
' preview routines fetch the log again and hand a report DataSet to a modal viewer dialog.
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.EnterpriseDataAssets
Imports MIROVAN.EnterpriseDataAssets.ViewOptions
Imports MIROVAN.UtilityLibrary
Imports TuesPechkin
Imports ICSharpCode.XmlEditor

Public Class frmDataExecutionPlanLogDetails
#Region " Class Level Declarations "
    Private mintSnapshotID As Integer
    ''' <summary>
    ''' One-time guard: Load runs LoadData only while this is True, so the data is fetched once per
    ''' form instance.
    ''' </summary>
    Private mblnFormLoad As Boolean = True
    ''' <summary>
    ''' Starts True, but Load and CopyPropertiesFromObject reset it to False in their Finally
    ''' blocks, so a freshly shown form closes without a save prompt.
    ''' </summary>
    Private mblnIsDirty As Boolean = True
    Private mblnIsNew As Boolean = True
    Private mintLogID As Integer
    ''' <summary>
    ''' Holds the most recently fetched log, set by LoadData; the preview routines fetch their own
    ''' copy instead of reusing it.
    ''' </summary>
    Private mobjPlanLog As DataExecutionPlanLog
    Private mobjPlan As DataExecutionPlan
    Private mblnIsReadOnly As Boolean
    Private mstrLogXML As String
    Private mstrResultXML As String
    Private mobjParentObject As Object
    Private mrptViewerDialog As MIROVAN.DataAssetDesigner.ReportViewerDialog
    Private mrptHTMLViewerDialog As MIROVAN.DataAssetDesigner.HTMLReportViewerDialog
#End Region

#Region " Form Events "
    ''' <summary>
    ''' The Finally block clears the dirty flag even when loading throws, so a failed load does not
    ''' cause a save prompt on close.
    ''' </summary>
    Private Sub frmDataExecutionPlanAudit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Me.FormLoad Then
                Me.FormLoad = False

                Call SetFontSizes(0, Me)
                Call Me.LoadData()
            End If
        Catch ex As Exception
            Call ShowError(ex, "Load Error")
        Finally
            Me.IsDirty = False
        End Try
    End Sub

    ''' <summary>
    ''' Blanks every display field before fetching, so values from an earlier load never survive
    ''' when the fetch returns nothing or the client is inactive.
    ''' </summary>
    Private Sub LoadData()
        Try
            Me.cmdCopy.Visible = True
            Me.cmdUp.Visible = True
            Me.cmdDown.Visible = True
            ' LogID is an Integer, so this test passes and the form is treated as showing an
            ' existing log whatever ID was set.
            If IsNumeric(Me.LogID) = True Then
                Me.IsNew = False
                mintLogID = Me.LogID
            End If
            Me.txtName.Text = ""
            Me.txtDescription.Text = ""
            Me.txtLogLevel.Text = ""
            Me.txtLocalComputer.Text = ""
            Me.txtLocalIPAddress.Text = ""
            Me.txtExecutedBy.Text = ""
            Me.txtLogID.Text = ""
            Me.txtPlanID.Text = ""
            Me.txtDetails.Text = ""
            Me.txtNotes.Text = ""
            Me.txtMessage.Text = ""
            Me.lblResultsMessage.Text = ""
            Me.txtExecutionStart.Text = ""
            Me.txtExecutionFinish.Text = ""
            Me.txtElapsedTime.Text = ""

            ' Puts a minimal empty root element in the XML editor as its default; it is replaced
            ' only when the log carries non-empty LogXML.
            Me.txtLogXML.Document.TextContent = "<LogXML></LogXML>"
            Me.lblXML.Visible = False
            ' Fetches only when a client exists and reports itself active; otherwise the form
            ' stays blank without raising an error.
            If mClient Is Nothing = False AndAlso mClient.IsActive = True Then
                mobjPlanLog = mClient.GetDQMDataExecutionPlanLog(mintLogID)
                If mobjPlanLog Is Nothing = False Then
                    Call Me.CopyPropertiesFromObject(mobjPlanLog)
                End If

            End If
        Catch ex As Exception
            Call ShowError(ex, "Data Load Fields Error")
        End Try
    End Sub
    ''' <summary>
    ''' Copies one log onto the controls; a Nothing argument leaves the fields as LoadData blanked
    ''' them.
    ''' </summary>
    Private Sub CopyPropertiesFromObject(ByVal e As DataExecutionPlanLog)
        Try
            If e Is Nothing = False Then
                Call Me.LoadCombos()
                Me.txtName.Text = e.DateLogged
                Me.txtDescription.Text = e.Description
                ' The stored number is cast to the ePlanLogLevel enum and its name shown with
                ' underscores as spaces, e.g. a member named Some_Level displays as "Some Level".
                Me.txtLogLevel.Text = CType(e.LogLevel, ePlanLogLevel).ToString.Replace("_"c, " "c)
                Me.txtLocalComputer.Text = e.LocalComputer
                Me.txtLocalIPAddress.Text = e.LocalIPAddress
                Me.txtExecutedBy.Text = e.ExecutedBy
                Me.txtMessage.Text = e.MessageText
                Me.txtNotes.Text = e.Notes
                Me.txtLogID.Text = e.LogID.ToString
                Me.txtPlanID.Text = e.ExecutionPlanID.ToString
                Me.txtDetails.Text = e.Details
                Me.txtCommandText.Text = e.CommandText
                Me.txtExecutionStart.Text = e.ExecutionStart.ToString
                Me.txtExecutionFinish.Text = e.ExecutionFinish.ToString
                ' Elapsed time goes through FormatExecutionTime rather than ToString, unlike the
                ' start and finish timestamps above.
                Me.txtElapsedTime.Text = FormatExecutionTime(e.ElapsedTime)

                'set tooltip and icons after loading
                Me.lblResultsMessage.Text = "Results (" & e.Result.ToString.Replace("_"c, " "c) & ")"
                ' The result value drives both the label caption built above and the label's
                ' image.
                Call SetResultsImages(Me.lblResultsMessage, e.Result)

                Me.btnOpenMessage.Visible = False
                ' The message button ends up visible exactly when MessageText is non-empty; this
                ' check and the two assignments below all resolve to that same state.
                If e.MessageText Is Nothing = False AndAlso e.MessageText.Length > 0 Then
                    Me.btnOpenMessage.Visible = True
                End If
                Me.lblXML.Visible = False
                ' An empty or missing LogXML keeps the default root element and hides the XML
                ' label.
                If e.LogXML Is Nothing = False AndAlso e.LogXML.Length > 0 Then
                    Me.txtLogXML.Document.TextContent = e.LogXML
                    Me.lblXML.Visible = True
                    Me.ToolTip1.SetToolTip(Me.txtLogXML, "Log XML")
                End If
                ' LoadData does not reset txtResultXML, so when ResultData is Nothing the editor
                ' keeps whatever content it already had.
                If e.ResultData Is Nothing = False Then
                    Me.txtResultXML.Document.TextContent = e.ResultData.ToString
                End If
                Me.lblResultsMessage.Visible = False
                Me.btnOpenMessage.Visible = Not String.IsNullOrEmpty(e.MessageText)
                Me.lblDataResults.Visible = False
                ' The results caption and data label are shown only for non-empty ResultData; an
                ' empty value fills the editor above but leaves both hidden.
                If e.ResultData Is Nothing = False AndAlso e.ResultData.Length > 0 Then
                    Me.lblResultsMessage.Visible = True
                    Me.btnOpenMessage.Visible = Not String.IsNullOrEmpty(e.MessageText)
                    Me.txtResultXML.Document.TextContent = e.ResultData.ToString
                    Me.lblDataResults.Visible = True
                    Me.ToolTip1.SetToolTip(Me.txtResultXML, "Results")
                End If

                ' The same log-level image logic is applied to two picture boxes so both
                ' indicators stay consistent.
                Call SetLogLevelImages(Me.imgLog, e.LogLevel)
                Call SetLogLevelImages(Me.PictureBox2, e.LogLevel)
            End If
        Catch ex As Exception
            Call ShowError(ex, "Data Load Fields Error")
        Finally
            Me.IsDirty = False
        End Try
    End Sub

    Private Sub LoadCombos()
        Try
        Catch ex As Exception
            Call ShowError(ex, "Load Combo Error")
        Finally
            Me.IsDirty = False
        End Try
    End Sub
    ''' <summary>
    ''' Prompts only while IsDirty is True; Yes calls SaveData then closes, No discards, and Cancel
    ''' keeps the form open. Setting the field rather than the property skips the parent update.
    ''' </summary>
    Private Sub frmDataDatabaseAudit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Me.IsDirty Then
                Select Case MessageBox.Show("Do you want to save changes?", "Save Changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        Call Me.SaveData()
                        mblnIsDirty = False
                        e.Cancel = False
                    Case Windows.Forms.DialogResult.No
                        mblnIsDirty = False
                        e.Cancel = False
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        Catch ex As Exception
            Call ShowError(ex, "Form Closing Error")
        End Try
    End Sub
#End Region

#Region " Properties "
    Public Property ParentObject() As Object
        Get
            Return mobjParentObject
        End Get
        Set(ByVal Value As Object)
            mobjParentObject = Value
        End Set
    End Property

    Public Property ReportViewerDialog() As MIROVAN.DataAssetDesigner.ReportViewerDialog
        Get
            Return mrptViewerDialog
        End Get
        Set(ByVal Value As MIROVAN.DataAssetDesigner.ReportViewerDialog)
            mrptViewerDialog = Value
        End Set
    End Property

    Public Property HTMLViewerDialog() As MIROVAN.DataAssetDesigner.HTMLReportViewerDialog
        Get
            Return mrptHTMLViewerDialog
        End Get
        Set(ByVal Value As MIROVAN.DataAssetDesigner.HTMLReportViewerDialog)
            mrptHTMLViewerDialog = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this also pushes the value to ParentObject.IsDirty through late binding so the
    ''' parent can enable or disable its Save button. Any failure there, such as no parent being
    ''' set, is swallowed so the local flag still changes.
    ''' </summary>
    Public Property IsDirty() As Boolean
        Get
            Return mblnIsDirty
        End Get
        Set(ByVal Value As Boolean)
            Try
                mblnIsDirty = Value
                'Determine if the Save button on the parent form should be enabled/disabled
                Me.ParentObject.IsDirty = Value
            Catch ex As Exception
            End Try
        End Set
    End Property


    Public Property FormLoad() As Boolean
        Get
            Return mblnFormLoad
        End Get
        Set(ByVal Value As Boolean)
            mblnFormLoad = Value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return mblnIsNew
        End Get
        Set(ByVal Value As Boolean)
            mblnIsNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads; LoadData reads it to choose which log to fetch.
    ''' </summary>
    Public Property LogID() As Integer
        Get
            Return mintLogID
        End Get
        Set(ByVal Value As Integer)
            mintLogID = Value
        End Set
    End Property

#End Region

#Region " Button Events "
    Private Sub cmdCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Clearing the flag first means the FormClosing handler will not ask about saving.
            Me.IsDirty = False
        Catch ex As Exception
            Call ShowError(ex, "Cancel Click Error")
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            Call Me.SaveData()
        Catch ex As Exception
            Call ShowError(ex, "OK Click Error")
        End Try
    End Sub

    ''' <summary>
    ''' The warning defaults to No (Button2), so pressing Enter does not trigger the deletion.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            ''log into the db and clear all of the plan logs.
            Select Case MessageBox.Show("The ClearAll operation will remove ALL logging snapshots from the server log table." & _
                                        vbCrLf & "Do you want to continue with the remove operation?", _
                                        "(Caution)", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                Case Windows.Forms.DialogResult.Yes

                    ' The vault dialog is shown with the username locked and an extra label
                    ' visible; both are restored after the dialog returns so other callers see the
                    ' normal state.
                    frmpasswordvault.txtUsername.TextReadOnly = True
                    frmpasswordvault.txtusername.label32.visible = True
                    frmpasswordvault.ShowDialog()
                    frmpasswordvault.txtusername.label32.visible = False
                    frmpasswordvault.txtUsername.TextReadOnly = False
                    ' mBlnOpen signals that the vault check succeeded; it is reset before deleting
                    ' so a later Clear must pass the check again. Deletion then removes all plan
                    ' logs and closes this form.
                    If frmPasswordVault.mBlnOpen Then
                        frmPasswordVault.mBlnOpen = False
                        mClient.DeleteAllDQMDataExecutionPlanLog()
                        Me.Close()
                    End If
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            Call ShowError(ex, "ClearAll Error")
        End Try
    End Sub
#End Region

#Region " Save Data "
    Public Sub SaveData()
        Try
        Catch ex As Exception
            Call ShowError(ex, "Save Data Error")
        Finally
        End Try
    End Sub
#End Region

#Region " Textbox Events "
#Region " Properties "
    Private Sub btnOpenPlace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenPlan.Click
        Try

        Catch ex As Exception
            Call ShowError(ex, "Open failed")
        Finally
        End Try
    End Sub

#End Region
#End Region

#Region " Functions "
    ''' <summary>
    ''' Fetches the log again by ID rather than using mobjPlanLog, wraps its report record in a
    ''' ReportC container, and shows the resulting DataSet in a modal viewer.
    ''' </summary>
    Private Sub PreviewPrintReport()
        Try
            Dim objContainer As New MIROVAN.DataAssetEngine.ReportC

            Dim objPlanLog As New DataExecutionPlanLog
            objPlanLog = mClient.GetDQMDataExecutionPlanLog(mintLogID)
            objContainer.AddReport(objPlanLog.GetReportRecordExecutionPlanLog())
            Dim ds As DataSet = objContainer.GetDataSet()

            ' The field is set only while the modal dialog is open and cleared afterwards, so the
            ' ReportViewerDialog property returns Nothing outside that window.
            mrptViewerDialog = New MIROVAN.DataAssetDesigner.ReportViewerDialog

            mrptViewerDialog.DataSet = ds

            mrptViewerDialog.ShowDialog()
            mrptViewerDialog = Nothing

        Catch ex As Exception
            Call ShowError(ex, "Preview failed")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as PreviewPrintReport, but the DataSet goes to the HTML report viewer.
    ''' </summary>
    Private Sub PrintPreviewHTMLReport()
        Try
            Dim objContainer As New MIROVAN.DataAssetEngine.ReportC

            Dim objPlanLog As New DataExecutionPlanLog
            objPlanLog = mClient.GetDQMDataExecutionPlanLog(mintLogID)
            objContainer.AddReport(objPlanLog.GetReportRecordExecutionPlanLog())
            Dim ds As DataSet = objContainer.GetDataSet()

            mrptHTMLViewerDialog = New MIROVAN.DataAssetDesigner.HTMLReportViewerDialog

            mrptHTMLViewerDialog.DataSet = ds
            mrptHTMLViewerDialog.ShowDialog()

            ' Released after the modal dialog closes, so HTMLViewerDialog holds a value only
            ' during the preview.
            mrptHTMLViewerDialog = Nothing
        Catch ex As Exception
            Call ShowError(ex, "HTML Preview failed")
        End Try
    End Sub

#End Region

#Region " Printing "
    ''' <summary>
    ''' Routes the menu item to the HTML report preview; errors from it are already reported inside
    ''' that routine.
    ''' </summary>
    Private Sub XMLPreviewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Try
            Me.PrintPreviewHTMLReport()
        Catch ex As Exception
            Call ShowError(ex, "Print Error")
        End Try
    End Sub
#End Region
End Class
