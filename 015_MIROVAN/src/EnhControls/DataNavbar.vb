Namespace EnhControls
Public Class DataNavBar
    Inherits UserControl

    Private mShowDetails As Boolean
    Private mShowUpDown As Boolean
    Public ListIndex As Integer
    Public ListCount As Integer
    Private mDefaultPageSize As Integer
    Public Event RefreshPage(sender As Object, e As System.EventArgs)
    Public Event CancelLoad(sender As Object, e As System.EventArgs)
    Public Event FirstPage(sender As Object, e As System.EventArgs)
    Public Event LastPage(sender As Object, e As System.EventArgs)
    Public Event NextPage(sender As Object, e As System.EventArgs)
    Public Event PreviousPage(sender As Object, e As System.EventArgs)
    Public Event PageSizeChanged(sender As Object, e As System.EventArgs)
    Public Event MoveUp(sender As Object, e As System.EventArgs)
    Public Event MoveDown(sender As Object, e As System.EventArgs)

    ''' <summary>
    ''' The setters only store these values; UpdatePosition keeps them in range and updates the page
    ''' counter labels.
    ''' </summary>
    Private mRecordCount As Integer
    Private mPageSize As Integer
    Private mPageCurrent As Integer
    Private mPageTotal As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' The line's container fills the bar; behind the buttons it leaves them seen and clickable.
        Me.ShapeContainer1.SendToBack()

    End Sub

    Public Property RecordCount() As Integer
        Get
            Return Me.mRecordCount
        End Get
        Set(value As Integer)
            Me.mRecordCount = value
        End Set
    End Property

    Public Property PageSize() As Integer
        Get
            Return Me.mPageSize
        End Get
        Set(value As Integer)
            Me.mPageSize = value
        End Set
    End Property

    Public Property PageCurrent() As Integer
        Get
            Return Me.mPageCurrent
        End Get
        Set(value As Integer)
            Me.mPageCurrent = value
        End Set
    End Property

    Public Property PageTotal() As Integer
        Get
            Return Me.mPageTotal
        End Get
        Set(value As Integer)
            Me.mPageTotal = value
        End Set
    End Property

    Public Property ShowDetails() As Boolean
        Get
            Return Me.mShowDetails
        End Get
        Set(value As Boolean)
            Me.mShowDetails = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike ShowDetails, this setter also shows or hides the up and down buttons right away.
    ''' </summary>
    Public Property ShowUpDown() As Boolean
        Get
            Return Me.mShowUpDown
        End Get
        Set(value As Boolean)
            Me.mShowUpDown = value
            Me.lblUp.Visible = value
            Me.lblDown.Visible = value
        End Set
    End Property

    Public Property DefaultPageSize() As Integer
        Get
            Return Me.mDefaultPageSize
        End Get
        Set(value As Integer)
            ' Zero or negative values are ignored, so the field is either 0 (never set) or
            ' positive.
            If value > 0 Then Me.mDefaultPageSize = value
        End Set
    End Property

    ''' <summary>
    ''' Works out the pages from RecordCount and PageSize, then shows the position and enables the
    ''' buttons that lead somewhere.
    ''' </summary>
    Public Sub ApplyChanges()
        UpdatePosition()
        SetNavOptions()
        SizeControl()
    End Sub

    Private Sub LoadPageSizes()
        ' A value of 0 means no default was ever set, so 500 is used instead.
        If Me.mDefaultPageSize = 0 Then Me.mDefaultPageSize = 500
        ' Each call appends another item, because the list is not cleared first.
        Me.cboPageSize.Items.Add(Me.mDefaultPageSize)

        ' Selecting the item raises SelectedIndexChanged, which raises PageSizeChanged.
        Me.cboPageSize.SelectedIndex = 0
    End Sub

    Public Sub SetNavOptions()
        Me.lblFirst.Enabled = Me.mPageCurrent > 1
        Me.lblPrevious.Enabled = Me.mPageCurrent > 1
        Me.lblNext.Enabled = Me.mPageCurrent < Me.mPageTotal
        Me.lblLast.Enabled = Me.mPageCurrent < Me.mPageTotal
        Me.lblResults.Visible = Me.mShowDetails
    End Sub

    ''' <summary>
    ''' Each click handler raises its event with this control as sender, not the clicked label, so a
    ''' host with several bars can tell which one fired.
    ''' </summary>
    Private Sub lblNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNext.Click
        RaiseEvent NextPage(Me, e)
    End Sub

    Private Sub lblPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPrevious.Click
        RaiseEvent PreviousPage(Me, e)
    End Sub

    Private Sub lblFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFirst.Click
        RaiseEvent FirstPage(Me, e)
    End Sub

    Private Sub lblLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLast.Click
        RaiseEvent LastPage(Me, e)
    End Sub

    Private Sub lblRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRefresh.Click
        RaiseEvent RefreshPage(Me, e)
    End Sub

    Private Sub lblDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDown.Click
        RaiseEvent MoveDown(Me, e)
    End Sub

    Private Sub lblUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUp.Click
        RaiseEvent MoveUp(Me, e)
    End Sub


    Private Sub DataNavBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub lblCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCancel.Click
        RaiseEvent CancelLoad(Me, e)
    End Sub

    Public Sub SizeControl()
        ' The up and down buttons keep to the right end of the bar.
        Me.lblDown.Left = Me.Width - Me.lblDown.Width - 9
        Me.lblUp.Left = Me.lblDown.Left - Me.lblUp.Width - 6
    End Sub

    Private Sub DataNavBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPageSizes()
        ' Raises PageSizeChanged once more at load, with e set to Nothing, so handlers must not rely on
        ' the EventArgs.
        cboPageSize_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub cboPageSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPageSize.SelectedIndexChanged
        ' Passes e through unchanged, so it is Nothing when called from Load.
        RaiseEvent PageSizeChanged(Me, e)
    End Sub

    ''' <summary>
    ''' 95 records in pages of 10 make 10 pages; page 3 reads "Page 3 of 10" and "Results 21-30 of
    ''' 95". A page size of 0 takes the default page size; the current page is kept within the pages.
    ''' </summary>
    Public Sub UpdatePosition()
        If Me.mPageSize <= 0 Then Me.mPageSize = If(Me.mDefaultPageSize > 0, Me.mDefaultPageSize, 500)
        Me.mPageTotal = Math.Max(1, CInt(Math.Ceiling(Me.mRecordCount / Me.mPageSize)))
        Me.mPageCurrent = Math.Min(Math.Max(Me.mPageCurrent, 1), Me.mPageTotal)
        Me.lblDetails.Text = "Page " & Me.mPageCurrent & " of " & Me.mPageTotal
        Me.lblResults.Text = "Results " & Math.Min((Me.mPageCurrent - 1) * Me.mPageSize + 1, Me.mRecordCount) & "-" & Math.Min(Me.mPageCurrent * Me.mPageSize, Me.mRecordCount) & " of " & Me.mRecordCount
    End Sub
End Class
End Namespace
