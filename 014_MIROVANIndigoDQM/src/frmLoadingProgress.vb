''' <summary>
''' Progress window whose callers report the current item and a count; the count is shown as "i /
''' TotalItems" and drives the progress bar, and the count label is kept aligned to the bar's right
''' edge.
''' </summary>
Public Class frmLoadingProgress

  Public Sub New()
    InitializeComponent()
  End Sub

  Public Property TotalItems() As Integer
    Get
      Return Me.m_TotalItems
    End Get
    Set(ByVal Value As Integer)
      Me.m_TotalItems = Value
    End Set
  End Property
  Private m_TotalItems As Integer

  Public Sub UpdateProgress(ByVal title As String, ByVal item As String, ByVal i As Integer)
    Me.ItemName.Text = item
    ' Example: i = 3 with TotalItems = 10 shows "3 / 10".
    Me.ItemCount.Text = CStr(i) + " / " + CStr(Me.TotalItems)
    ' i must lie within the bar's Minimum to Maximum; TotalItems does not set that range.
    Me.ProgressBar.Value = i
    Me.ProgressTitle.Text = title
  End Sub

  Public Sub UpdateProgress(ByVal item As String, ByVal i As Integer)
    Me.UpdateProgress(Me.ProgressTitle.Text, item, i)
  End Sub

  ''' <summary>
  ''' The arguments here are item then title, the reverse of the three-argument form, and the count
  ''' resets to 0.
  ''' </summary>
  Public Sub UpdateProgress(ByVal item As String, ByVal title As String)
    Me.UpdateProgress(title, item, 0)
  End Sub

  Private Sub UpdateProgressTime(ByVal time As Integer)
    Me.ItemCount.Text = CStr(time)
  End Sub

  Private Sub ProgressBar_Navigating(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar.Resize
    ' Moves ItemCount so its right edge follows the bar's width after each resize.
    Me.ItemCount.Location = New Point((Me.ProgressBar.Size.Width - Me.ItemCount.Size.Width + 1), Me.ItemCount.Location.Y)
  End Sub

End Class
