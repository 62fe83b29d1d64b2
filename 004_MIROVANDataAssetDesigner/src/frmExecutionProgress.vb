''' <summary>
''' Shows the progress of a long operation. Callers call Initialize first, which resets the flags,
''' zeroes the elapsed time and starts the timer, and then call UpdateProgress for each item. Timer
''' ticks add to TimeSpan until StopTimer disables the timer. A confirmed Stop sets Cancelled and
''' raises CancelExecute, so callers can poll the flag or handle the event.
''' </summary>
Public Class frmExecutionProgress

    Public Property ShowProgressCount As Boolean = True
    Public Property ShowStatus As Boolean = True
    Public Property ItemCaption As String
    Public Property TotalItems As Integer
    Public Property TimeSpan As TimeSpan
    Private MVar_Cancel As Boolean
    Private MVar_Updating As Boolean
    Public Event CancelExecute(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Property Cancelled As Boolean
        Get
            Return MVar_Cancel
        End Get
        Set(value As Boolean)
            MVar_Cancel = value
        End Set
    End Property

    Public Property IsUpdating As Boolean
        Get
            Return MVar_Updating
        End Get
        Set(value As Boolean)
            MVar_Updating = value
        End Set
    End Property

    Public Sub UpdateProgress(ByVal statusText As String, which As String, itemNumber As Integer)
        txtStatusDetails.Text = statusText
        ' VB's / divides as Double, so item 3 of 8 gives 37.5 and the text ends "37.5% Complete.";
        ' Math.Round keeps at most two decimals.
        lblProgressCount.Text = itemNumber & " of " & TotalItems & " " & ItemCaption & " have been processed." & vbCrLf & Math.Round(((itemNumber / TotalItems) * 100), 2) & "% Complete."

    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        ' Button2 (No) is the default, so pressing Enter keeps the operation running.
        If MessageBox.Show(Me, "Are you sure you want to stop the current operation?", "Stop", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If
        IsUpdating = False
        ' Flags are set before the event is raised so handlers already see Cancelled as True.
        Cancelled = True
        RaiseEvent CancelExecute(Me, New EventArgs)
        Return
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        ' The first tick adds whatever interval the timer started with; after that it counts whole
        ' seconds.
        TimeSpan = TimeSpan.Add(New TimeSpan(0, 0, 0, 0, Timer1.Interval))
        Timer1.Interval = 1000
        ToolStripStatusLabelTimer.Text = "Elapsed Time: " & TimeSpan.ToString
        Me.Refresh()
        Timer1.Start()
    End Sub

    Public Sub Initialize()
        IsUpdating = True
        Cancelled = False
        ' Nothing on this value type resets the elapsed time to zero.
        TimeSpan = Nothing
        Timer1.Start()
    End Sub

    Public Sub StopTimer()
        Timer1.Enabled = False
    End Sub

    Private Sub frmExecutionProgress_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C) Then
            If Not String.IsNullOrWhiteSpace(txtStatusDetails.Text) Then
                Clipboard.SetText(txtStatusDetails.Text)
            End If
        End If
    End Sub

    Private Sub frmExecutionProgress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripStatusLabelTimer.Text = "Elapsed Time: " & "00:00:00"
    End Sub
End Class
