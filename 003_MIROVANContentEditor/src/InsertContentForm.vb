Public Class InsertContentForm

#Region "Form logic Handling "
    ''' <summary>
    ''' constructor
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal strInputDefaultValue As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Content.Text = strInputDefaultValue

    End Sub
#End Region


#Region "Common constrol event "

    ''' <summary>
    ''' Each activation focuses the text box and selects all of it, so typing replaces the existing
    ''' text.
    ''' </summary>
    Private Sub InsertContentForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Content.Focus()
        Me.Content.SelectAll()
    End Sub

    Private Sub InsertFootnoteForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires only once, so Replace follows the read-only state as it is at first display.
        Me.ReplaceToolStripMenuItem.Enabled = Not (Me.Content.ReadOnly)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The button's DialogResult already ends a modal ShowDialog; hiding also covers a form
        ' shown modelessly.
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub


#End Region

#Region "Menu context strip "

    ''' <summary>
    ''' Cắt đoạn chữ bỏ vào clipboard
    ''' </summary>
    Private Sub TextCutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCutToolStripMenuItem.Click
        ' The text box is focused first so the menu action applies to its selection and keyboard
        ' input returns there.
        Me.Content.Focus()
        Me.Content.Cut()
    End Sub

    ''' <summary>
    ''' Copy đoạn chữ bỏ vào clipboard
    ''' </summary>
    Private Sub TextCopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCopyToolStripMenuItem.Click
        Me.Content.Focus()
        Me.Content.Copy()
    End Sub

    ''' <summary>
    ''' Lấy clipboard dán vào vị trí
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Me.Content.Focus()
        Me.Content.Paste()
    End Sub

    ''' <summary>
    ''' Xoá đoạn chữ được chọn trên cell
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Me.Content.Focus()

        ' With no selection nothing is deleted; assigning SelectedText replaces only the selected
        ' range.
        If Me.Content.SelectionLength <> 0 Then
            Me.Content.SelectedText = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Chọn tất cả đoạn chữ trên cell
    ''' </summary>
    Private Sub TextSelectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSelectToolStripMenuItem.Click
        Me.Content.Focus()
        Me.Content.SelectAll()
        UpdateTextStatus()
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        Me.Content.Focus()
        Me.Content.Undo()
        ' After undo the caret goes to the end of the text and is scrolled into view.
        Me.Content.Select(Me.Content.Text.Length, 0)
        Me.Content.ScrollToCaret()
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        Me.Content.Focus()
        Me.Content.Redo()
        Me.Content.Select(Me.Content.Text.Length, 0)
        Me.Content.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Kết thúc từ chối đối với việc sửa cell
    ''' </summary>
    Private Sub CancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        ' Hides instead of closing so the caller can still read Content.
        Me.Hide()
    End Sub

#End Region

    ''' <summary>
    ''' Kiểm tra có được cut paste hay không
    ''' </summary>
    Private Sub UpdateTextStatus(Optional ByVal CalledFromMouseDown As Boolean = False)
    End Sub

    Shared Sub New()
        ' Throws LicenseException before first use when no valid license is granted.
        System.ComponentModel.LicenseManager.Validate(GetType(InsertContentForm))
    End Sub

End Class
