' Wraps a ProgressBar whose Value, Max and Min pass straight through to the bar. Setting Value
' also writes the position as a percentage into lblMessage. Pressing Escape on the bar raises
' Cancel, and resizing stretches fraProgress and the label. Set Min and Max before Value, because
' the label is computed from the range at that moment.
Namespace EnhControls
Public Class ProgressIndicator

    Event Cancel()

    Public Property Value() As Short
        Get
            Return ProgressBar.Value
        End Get
        Set(ByVal value As Short)
            ' The bar is updated first and throws if value is outside Min..Max, which leaves the
            ' label unchanged. A range of zero width reads "100 %".
            ProgressBar.Value = value
            ' The label shows how far along its range the bar is: 60 of 0..100 reads "60 %".
            lblMessage.Text = If(Max > Min, CInt((CInt(value) - Min) * 100 / (CInt(Max) - Min)), 100) & " %"
        End Set
    End Property

    Public Property Max() As Short
        Get
            Return ProgressBar.Maximum
        End Get
        Set(ByVal value As Short)
            ' Changing the range doesn't recompute the label; it refreshes only on the next Value
            ' set.
            ProgressBar.Maximum = value
        End Set
    End Property

    Public Property Min() As Short
        Get
            Return ProgressBar.Minimum
        End Get
        Set(ByVal value As Short)
            ProgressBar.Minimum = value
        End Set
    End Property

    Private Sub ProgressBar1_Click(ByVal e As Object, ByVal p As EventArgs) Handles ProgressBar.Click
    End Sub

    Private Sub ProgressBar_KeyDown(ByVal e As Object, ByVal p As KeyEventArgs) Handles ProgressBar.KeyDown
        ' Only Escape has an effect; any other key is just written to the debug output.
        Select Case p.KeyCode
            Case Keys.Escape
                RaiseEvent Cancel()
            Case Else
                Debug.Print(p.KeyCode.ToString & " key pressed")
        End Select
    End Sub

    Private Sub ucProgressIndicator_Resize(ByVal e As Object, ByVal p As EventArgs) Handles MyBase.Resize
        ' The Nothing check covers a Resize that fires before the child controls exist.
        If fraProgress Is Nothing Then Exit Sub
        fraProgress.Size = Me.ClientSize
        ' Leaves a 6-pixel right margin inside the frame and never goes below 0. For example, a
        ' 200-wide frame with the label at Left 10 gives a width of 184.
        lblMessage.Width = Math.Max(0, fraProgress.Width - lblMessage.Left - 6)
    End Sub
End Class
End Namespace
