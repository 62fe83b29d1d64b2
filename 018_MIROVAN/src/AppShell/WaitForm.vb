Namespace AppShell
Partial Friend Class WaitForm

    ''' <summary>
    ''' These fields hide the Form's Tag and Owner. Code typed as WaitForm reaches the fields, while
    ''' code typed as Form reaches the base properties.
    ''' </summary>
    Public Shadows Tag As Object
    Private _waitWindow As Object
    Friend Shadows Owner As Object
    Friend _progressToken As Object
    Private _worker As Object

    Public Sub New(ByVal waitWindow As MIROVAN.UtilityLibrary.WaitWindow)
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
    End Sub

    Friend Function GetWaitWindow() As Object
        Return Nothing
    End Function

    Private Sub ProgressCompleted(ByVal result As System.IAsyncResult)
    End Sub

    Friend Sub SetMessage(ByVal message As String)
    End Sub

    Friend Sub StartProgress()
    End Sub

End Class
End Namespace
