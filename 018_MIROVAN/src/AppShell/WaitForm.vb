' Shows a bordered wait window that runs a worker handler in the background as soon as it appears,
' then closes itself when that handler finishes. StartProgress builds the event args from the
' WaitWindow's worker arguments and starts the handler asynchronously. ProgressCompleted then ends
' the call, keeps either the args' Result or the thrown exception in Tag, and posts Close back to
' the UI thread. SetMessage can be called from any thread because it marshals the label update
' onto the form's thread.
Namespace AppShell
Partial Friend Class WaitForm

    Public Shadows Tag As Object
    Private _waitWindow As Object
    Friend Shadows Owner As Object
    Friend _progressToken As Object
    Private _worker As Object

    Public Sub New(ByVal waitWindow As MIROVAN.UtilityLibrary.WaitWindow)
        InitializeComponent()
        _waitWindow = waitWindow
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' DrawRectangle paints one pixel past the given width and height, so subtracting 1 keeps
        ' the border inside the form: on a 300-pixel-wide form the right edge lands on x = 299.
        e.Graphics.DrawRectangle(System.Drawing.SystemPens.ControlDark, 0, 0, Me.Width - 1, Me.Height - 1)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ' The work starts only once the form is visible, so the window is on screen before the
        ' handler runs.
        StartProgress()
    End Sub

    Friend Function GetWaitWindow() As Object
        Return _waitWindow
    End Function

    Private Sub ProgressCompleted(ByVal result As System.IAsyncResult)
        ' Runs on the worker's thread: keeps the worker's result (or its exception) and closes.
        Try
            DirectCast(result.AsyncState, EventHandler(Of MIROVAN.UtilityLibrary.WaitWindowEventArgs)).EndInvoke(result)
            ' Result is read from the same args object that StartProgress built and handed to the
            ' handler.
            Me.Tag = DirectCast(_worker, MIROVAN.UtilityLibrary.WaitWindowEventArgs).Result
        Catch ex As Exception
            Me.Tag = ex
        End Try
        ' After a Cancel the window may be gone already.
        If Me.IsHandleCreated AndAlso Not Me.IsDisposed Then
            Try
                ' This runs on the worker's thread, so Close is posted to the UI thread. If the
                ' handle goes away between the check and this call, the InvalidOperationException
                ' is dropped.
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Catch ex As InvalidOperationException
            End Try
        End If
    End Sub

    Friend Sub SetMessage(ByVal message As String)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf SetMessage), message)
        Else
            Me.lblMessage.Text = message
        End If
    End Sub

    Friend Sub StartProgress()
        Dim window As MIROVAN.UtilityLibrary.WaitWindow = DirectCast(_waitWindow, MIROVAN.UtilityLibrary.WaitWindow)
        _worker = New MIROVAN.UtilityLibrary.WaitWindowEventArgs(window, window._workerArguments)
        ' The handler itself is passed as the async state, so ProgressCompleted can cast it back
        ' and call EndInvoke; the returned IAsyncResult is kept in _progressToken.
        _progressToken = window._workerHandler.BeginInvoke(window, DirectCast(_worker, MIROVAN.UtilityLibrary.WaitWindowEventArgs), AddressOf ProgressCompleted, window._workerHandler)
    End Sub

End Class
End Namespace
