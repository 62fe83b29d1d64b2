' Edits one entry of a report build log in a details window that shares the log form's
' BindingSource, so its text boxes and embedded grid show the log form's current row. Assigning
' LogForm wires the bindings and a PositionChanged handler, and it must happen before Load for the
' fields and buttons to be enabled. Up and Down swap the current row with a neighbour in the first
' table of the log form's data set, and Copy appends a new row built from the boxes. Each of these
' then refreshes the log form and the navigation buttons. OK validates and hides the window, and
' only a close that is not cancelled unhooks it from the log form.
Option Strict Off
Option Explicit On

Namespace DataReportDesigner
Public Class ReportBuildLogDetailsForm

    ''' <summary>
    ''' Gate for the TextChanged handlers: while False, typing in a box is not pushed into the
    ''' grid's current cell.
    ''' </summary>
    Private iEventsEnabled As Boolean

    ''' <summary>
    ''' Read and cleared by HideWhenDirty; the IsDirty getter does not return it.
    ''' </summary>
    Private bIsDirty As Boolean

    ' Column order of the log form's Tables(0): GUID, Name, Number, Details, DateStamp, Status.
    Private Const nameColumn As Integer = 1
    Private Const ResNumberColumn As Integer = 2
    Private Const DetailsColumn As Integer = 3
    Private Const DateStampColumn As Integer = 4
    Private Const statusColumn As Integer = 5

    ' Set while the form is closing (and the close was not cancelled).
    Private IsClosing As Boolean

    ''' <summary>
    ''' Keeps always on top the child window.
    ''' </summary>
    ''' <value>Always <c>True</c></value>
    ''' <returns>Always <c>True</c></returns>
    Public Property AlwaysOnTop() As Boolean
        Get
            ' The setter discards its value, so callers read True whatever they assign.
            AlwaysOnTop = True
        End Get
        Set(value As Boolean)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' Log form
    ''' </summary>
    Public Property LogForm() As ReportBuildLogForm
        Set(value As ReportBuildLogForm)
            ' The grid and the text boxes use the same BindingSource, so moving in one moves the
            ' other.
            pForm = value
            If value IsNot Nothing Then UserControlFastCode11.GridDataDetails.DataSource = value.BindingSourceReportInfo
            If value Is Nothing Then Exit Property
            ' The boxes show the log form's current entry.
            For Each binding In New KeyValuePair(Of TextBox, String)() {New KeyValuePair(Of TextBox, String)(txtName, "Name"), New KeyValuePair(Of TextBox, String)(txtNumber, "Number"), New KeyValuePair(Of TextBox, String)(txtDetails, "Details"), New KeyValuePair(Of TextBox, String)(txtDateStamp, "DateStamp"), New KeyValuePair(Of TextBox, String)(txtGUID, "GUID"), New KeyValuePair(Of TextBox, String)(txtStatus, "Status")}
                ' Adding a second Text binding to a control that already has one throws, so the
                ' old binding is cleared to let LogForm be assigned again.
                binding.Key.DataBindings.Clear()
                binding.Key.DataBindings.Add("Text", value.BindingSourceReportInfo, binding.Value)
            Next
            ' Keeps Up and Down enabled correctly when the current row changes from the grid or
            ' the log form rather than from this form.
            AddHandler value.BindingSourceReportInfo.PositionChanged, AddressOf OnLogPositionChanged
        End Set
        Get
            Return pForm
        End Get
    End Property

    ''' <summary>
    ''' Report dirty
    ''' </summary>
    ''' <value>Always <c>True</c></value>
    ''' <returns>Returns the dirty value to notify changes.</returns>
    ''' <remarks>Forces form to save when closing.</remarks>
    Public Property IsDirty() As Boolean
        Get
            ' The getter ignores bIsDirty and reports True whatever was set.
            IsDirty = True
        End Get
        Set(value As Boolean)
            bIsDirty = value
        End Set
    End Property

    Private pLogID As Integer

    Public Property LogID() As Integer
        Get
            Return pLogID
        End Get
        Set(value As Integer)
            pLogID = value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        ' The new row gets a fresh GUID plus the Name, Number and Details boxes, in the column
        ' order noted above; DateStamp and Status are left unset.
        LogForm.ReportDataSet.Tables(0).Rows.Add(New Object() {Guid.NewGuid.ToString(), Me.txtName.Text, Me.txtNumber.Text, Me.txtDetails.Text})
        Call UpdateNavButtons()
        LogForm.ShowLogEntries()
    End Sub

    Private Sub cmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDown.Click

        ' The last row has no row below it to swap with, so nothing moves.
        If LogForm.BindingSourceReportInfo.Position <> LogForm.ReportDataSet.Tables(0).Rows.Count - 1 Then
            Dim Row As DataRow = LogForm.ReportDataSet.Tables(0).Rows(LogForm.BindingSourceReportInfo.Position)
            Dim Row2 As DataRow = LogForm.ReportDataSet.Tables(0).Rows(LogForm.BindingSourceReportInfo.Position + 1)
            ' Remove clears a row's values, so they are kept and put back once it is reinserted. The
            ' binding source shifts Position as rows go and come, so the index is taken beforehand.
            Dim Values As Object() = Row2.ItemArray
            Dim Index As Integer = LogForm.BindingSourceReportInfo.Position
            ' Example: with Position 2, the row at 3 is removed and reinserted at 2, which pushes
            ' the current row down to 3.
            LogForm.ReportDataSet.Tables(0).Rows.Remove(Row2)
            LogForm.ReportDataSet.Tables(0).Rows.InsertAt(Row2, Index)
            Row2.ItemArray = Values
            ' Position follows the row the user was on, now one place lower.
            LogForm.BindingSourceReportInfo.Position = Index + 1
            LogForm.ShowLogEntries()
        End If

        Call UpdateNavButtons()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Len of an empty or Nothing string is 0, so both count as missing.
        If Len(Me.txtName.Text) = 0 Then
            ShowMessage("Name Required.", MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Len(Me.txtDateStamp.Text) = 0 Then
            ShowMessage("DateStamp Required.", MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Hiding rather than closing keeps the bindings and the PositionChanged handler, and
        ' FormClosed cleanup does not run.
        Me.Hide()
    End Sub

    Private Sub cmdUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUp.Click
        ' Example: with Position 2, the row at 1 is removed, which slides the current row to 1;
        ' the removed row is reinserted at 2 and Position becomes 1.
        If LogForm.BindingSourceReportInfo.Position <> 0 Then
            Dim Row As DataRow = LogForm.ReportDataSet.Tables(0).Rows(LogForm.BindingSourceReportInfo.Position)
            Dim Row2 As DataRow = LogForm.ReportDataSet.Tables(0).Rows(LogForm.BindingSourceReportInfo.Position - 1)
            ' Remove clears a row's values, so they are kept and put back once it is reinserted. The
            ' binding source shifts Position as rows go and come, so the index is taken beforehand.
            Dim Values As Object() = Row2.ItemArray
            Dim Index As Integer = LogForm.BindingSourceReportInfo.Position
            LogForm.ReportDataSet.Tables(0).Rows.Remove(Row2)
            LogForm.ReportDataSet.Tables(0).Rows.InsertAt(Row2, Index)
            Row2.ItemArray = Values
            LogForm.BindingSourceReportInfo.Position = Index - 1
            LogForm.ShowLogEntries()
        End If
        Call UpdateNavButtons()
    End Sub

    Private Sub OnLogPositionChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateNavButtons()
    End Sub

    Private Sub UpdateNavButtons()
        ' Covers a data set with no tables as well as an empty first table; Copy is disabled too,
        ' though it would not need an existing row.
        If LogForm.ReportDataSet.Tables.Count < 1 OrElse LogForm.ReportDataSet.Tables(0).Rows.Count < 1 Then
            Me.cmdUp.Enabled = False
            Me.cmdDown.Enabled = False
            Me.cmdCopy.Enabled = False
        Else
            Me.cmdUp.Enabled = LogForm.BindingSourceReportInfo.Position <> 0
            ' Example: with one row, Position 0 equals Count - 1, so Up and Down are both disabled
            ' while Copy stays enabled.
            Me.cmdDown.Enabled = LogForm.BindingSourceReportInfo.Position <> LogForm.BindingSourceReportInfo.Count - 1
            Me.cmdCopy.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Cleared when the form really closes.
    ''' </summary>
    Private bFormOpen As Boolean
    Private Sub ReportBuildLogDetailsForm_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.FormClosed
        ' IsClosing is False when the close was cancelled, and then the form keeps its link to the
        ' log form.
        If Not IsClosing Then Exit Sub
        bFormOpen = False


        If LogForm Is Nothing Then Exit Sub
        ' Without this, the log form's binding source would go on calling UpdateNavButtons on this
        ' closed form's buttons.
        RemoveHandler LogForm.BindingSourceReportInfo.PositionChanged, AddressOf OnLogPositionChanged
        ' Clears the log form's rptInfoForm reference.
        LogForm.rptInfoForm = Nothing


    End Sub

    Private Sub ReportBuildLogDetailsForm_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Recorded here so the FormClosed handler can tell a completed close from a cancelled one.
        IsClosing = Not eventArgs.Cancel
    End Sub

    Private Sub ShowMessage(ByVal text As String, ByVal icon As MessageBoxIcon)
        MessageBox.Show(Me, text, Me.Text, MessageBoxButtons.OK, icon)
    End Sub

    Private Sub ReportBuildLogDetailsForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load


        ' Disabled first so OK stays off when no log form is attached; otherwise
        ' EnableDetailFields decides.
        Me.cmdOK.Enabled = False
        If LogForm Is Nothing Then Exit Sub
        EnableDetailFields()
        UpdateNavButtons()



    End Sub

    Private pForm As ReportBuildLogForm

    ''' <summary>
    ''' Enabling depends on the grid's row count, which comes from the binding source set in
    ''' LogForm.
    ''' </summary>
    Private Sub EnableDetailFields()
        Dim _rows As Integer
        Dim _cells As Integer
        Dim iDataGridView As DataGridView
        iDataGridView = UserControlFastCode11.GridDataDetails

        With iDataGridView
            _rows = .Rows.Count - 1
            _cells = .ColumnCount - 1
        End With

        ' _rows is the row count minus one, so the fields are enabled only when the grid has at
        ' least one row, and OK with them. With zero rows it is -1 and every field is disabled.
        Me.txtName.Enabled = _rows >= 0
        Me.txtNumber.Enabled = _rows >= 0
        Me.txtDateStamp.Enabled = _rows >= 0
        Me.txtGUID.Enabled = _rows >= 0
        Me.txtStatus.Enabled = _rows >= 0
        Me.txtDetails.Enabled = _rows >= 0
        Me.cmdOK.Enabled = _rows >= 0

    End Sub

    Private Sub txtDateStamp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDateStamp.TextChanged
        ' With no current cell there is nothing to write into.
        If UserControlFastCode11.GridDataDetails.CurrentCell Is Nothing Then Return

        ' The box's text is copied into the grid only when the current cell is in the DateStamp
        ' column; EndEdit then commits the edit.
        If UserControlFastCode11.GridDataDetails.CurrentCell.ColumnIndex = DateStampColumn Then
            If iEventsEnabled Then
                UserControlFastCode11.GridDataDetails.CurrentCell.Value = Me.txtDateStamp.Text
                UserControlFastCode11.GridDataDetails.EndEdit()
            End If
        End If
    End Sub
    'UPGRADE_WARNING: Event txtDetails.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtDetails_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDetails.TextChanged
        If UserControlFastCode11.GridDataDetails.CurrentCell Is Nothing Then Return
        ' Same pattern as DateStamp, for the Details column.
        If UserControlFastCode11.GridDataDetails.CurrentCell.ColumnIndex = DetailsColumn Then
            If iEventsEnabled Then
                UserControlFastCode11.GridDataDetails.CurrentCell.Value = Me.txtDetails.Text
                UserControlFastCode11.GridDataDetails.EndEdit()
            End If
        End If
    End Sub
    'UPGRADE_WARNING: Event txtName.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'


    Private Sub txtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.TextChanged
        If UserControlFastCode11.GridDataDetails.CurrentCell Is Nothing Then Return

        ' Same pattern, for the Name column.
        If UserControlFastCode11.GridDataDetails.CurrentCell.ColumnIndex = nameColumn Then
            If iEventsEnabled Then
                UserControlFastCode11.GridDataDetails.CurrentCell.Value = Me.txtName.Text
                UserControlFastCode11.GridDataDetails.EndEdit()
            End If
        End If


    End Sub
    'UPGRADE_WARNING: Event txtNumber.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    Private Sub txtNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumber.TextChanged
        If UserControlFastCode11.GridDataDetails.CurrentCell Is Nothing Then Return
        ' Same pattern, for the Number column.
        If UserControlFastCode11.GridDataDetails.CurrentCell.ColumnIndex = ResNumberColumn Then
            If iEventsEnabled Then
                UserControlFastCode11.GridDataDetails.CurrentCell.Value = Me.txtNumber.Text
                UserControlFastCode11.GridDataDetails.EndEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Its parameters match an EventHandler, and it does nothing unless bIsDirty was set through
    ''' the IsDirty setter.
    ''' </summary>
    Private Sub HideWhenDirty(ByVal e As System.Object, ByVal p As System.EventArgs)
        If Not bIsDirty Then Exit Sub

        ' Cleared before hiding, so a second call does nothing until IsDirty is set again.
        bIsDirty = False

        ' Relabels the OK button and sets its Tag to "0"; the label string includes a line break.
        With cmdOK
            .Text = "Cancel
"
            .Tag = CStr(0)
        End With

        Me.Hide()
    End Sub

    Private Sub txtStatus_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStatus.TextChanged
        If UserControlFastCode11.GridDataDetails.CurrentCell Is Nothing Then Return
        ' Same pattern, for the Status column.
        If UserControlFastCode11.GridDataDetails.CurrentCell.ColumnIndex = statusColumn Then
            If iEventsEnabled Then
                UserControlFastCode11.GridDataDetails.CurrentCell.Value = Me.txtStatus.Text
                UserControlFastCode11.GridDataDetails.EndEdit()
            End If
        End If
    End Sub

End Class
End Namespace
