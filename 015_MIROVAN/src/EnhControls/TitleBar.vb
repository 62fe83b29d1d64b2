' Builds a title bar from the child controls Title (the caption), imgCancel (a cancel image) and
' picTitleBar. Most property setters forward to Title or to the base control, and several then
' raise a matching ...Change event that passes ParentForm, so a host form can react. Mouse
' handlers on Title underline the caption on hover and turn clicks into Click and DoubleClick; the
' cancel image looks pressed while held and raises Cancel on release. SizeControl keeps
' imgCancel's width tied to picTitleBar's height, and runs at construction and on every size
' change.
Imports System.ComponentModel

Namespace EnhControls
<ToolboxBitmap(GetType(TitleBar), "TitleBar.ToolboxBitmap")>
Public Class TitleBar

    Const mcvarCHANGEBGSTYLE As Boolean = False

    Private mHoverUnderline As Boolean
    Private vHover As Boolean

    Private vFont As Font
    Private mCancelButton As Boolean

    Public Event FontChange(ByVal ParentForm As System.Object, p As System.Windows.Forms.PaintEventArgs)
    Public Event AlignIconChange(ByVal ParentForm As System.Object, p As System.Windows.Forms.PaintEventArgs)
    Public Event CancelButtonChange(ByVal ParentForm As System.Object, p As System.Windows.Forms.PaintEventArgs)
    Public Event TitleBarIconChange(ByVal ParentForm As System.Object, p As System.Windows.Forms.PaintEventArgs)

    Public Event BackColorChange(ByVal ParentForm As System.Object, ByVal p As System.EventArgs)
    Public Event EnabledChange(ByVal ParentForm As System.Object, ByVal p As System.EventArgs)
    Public Event CaptionChange(ByVal ParentForm As System.Object, ByVal Caption As String, ByVal p As System.EventArgs)
    Public Event AlignCaptionChange(ByVal ParentForm As System.Object, ByVal p As System.EventArgs)
    Public Event BorderStyleChange(ByVal ParentForm As System.Object, ByVal p As System.EventArgs)
    Public Event ForeColorChange(ByVal ParentForm As System.Object, ByVal p As System.EventArgs)
    Public Event HoverUnderlineChange(ByVal ParentForm As System.Object, p As System.EventArgs)
    Public Event Cancel(ByVal CancelButton As Integer, ByVal ParentForm As System.Object, ByVal e As System.EventArgs)
    Public Event Click(ByVal CancelButton As Integer, ByVal ParentForm As System.Object, ByVal e As System.EventArgs)
    Public Event DoubleClick(ByVal ParentForm As System.Object, ByVal e As System.EventArgs)

    'Base Control
    Sub New()

        ' Llamada requerida por el diseñador.
        InitializeComponent()
        ' InitProperties must come after InitializeComponent, because the CancelButton setter
        ' writes imgCancel.Visible without checking for Nothing.
        InitProperties()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    Public Overrides Property Cursor() As Cursor
        Get
            Return MyBase.Cursor
        End Get
        Set(ByVal value As System.Windows.Forms.Cursor)
            MyBase.Cursor = value
        End Set
    End Property

    <Browsable(True), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Bindable(True)>
    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
            ' Refresh copies the new text into Title and resizes before CaptionChange is raised,
            ' so handlers of that event already see the updated caption.
            Refresh()
            RaiseEvent CaptionChange(Me.ParentForm, value, EventArgs.Empty)
        End Set
    End Property

    Public Overrides Property Font() As System.Drawing.Font
        Get
            Return MyBase.Font
        End Get
        Set(value As Font)
            MyBase.Font = value
        End Set
    End Property

    Public Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    Public Property TextImageRelation() As TextImageRelation
        Get
            Return Title.TextImageRelation
        End Get
        Set(value As TextImageRelation)
            Title.TextImageRelation = value

        End Set
    End Property

    Public Property TextAlign() As ContentAlignment
        Get
            Return Title.TextAlign
        End Get
        Set(value As ContentAlignment)
            ' The alignment lives only on Title, and AlignCaptionChange is raised after it has
            ' been applied.
            Title.TextAlign = value
            RaiseEvent AlignCaptionChange(Me.ParentForm, EventArgs.Empty)
        End Set
    End Property

    Public Property HoverUnderLine As Boolean
        Get
            Return mHoverUnderline
        End Get
        Set(ByVal Value As Boolean)
            ' The new value only takes effect at the next MouseEnter; changing it while the
            ' pointer is over the caption leaves the current font as it is.
            mHoverUnderline = Value
            RaiseEvent HoverUnderlineChange(Me.ParentForm, EventArgs.Empty)
        End Set
    End Property

    Public Property ImageAlign() As ContentAlignment
        Get
            Return Title.ImageAlign
        End Get
        Set(value As ContentAlignment)
            Title.ImageAlign = value
        End Set
    End Property

    Public Property CancelButton() As Boolean
        Get
            Return mCancelButton
        End Get
        Set(ByVal value As Boolean)
            ' The getter reads this flag rather than imgCancel.Visible, which WinForms reports as
            ' False whenever a parent is hidden, so the setting survives a hidden form.
            mCancelButton = value
            imgCancel.Visible = value
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return Title.Image
        End Get
        Set(value As Image)
            Title.Image = value
        End Set
    End Property

    Public Property BorderStyle() As System.Windows.Forms.BorderStyle
        Get
            Return MyBase.BorderStyle
        End Get
        Set(value As System.Windows.Forms.BorderStyle)
            ' Both BorderStyle and ShowBorders write MyBase.BorderStyle, but only this setter
            ' raises BorderStyleChange.
            MyBase.BorderStyle = value
            RaiseEvent BorderStyleChange(Me.ParentForm, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Whether the title bar paints through a second buffer, without flicker.
    ''' </summary>
    Public Shadows Property DoubleBuffered As Boolean
        Get
            Return MyBase.DoubleBuffered
        End Get
        Set(ByVal value As Boolean)
            MyBase.DoubleBuffered = value
        End Set
    End Property

    ''' <summary>
    ''' Whether the title bar has a border: a single line (True) or none (False).
    ''' </summary>
    Public Property ShowBorders As Boolean
        Get
            ' Any style other than None counts as a border, so Fixed3D also reads True; setting
            ' True always stores FixedSingle.
            Return MyBase.BorderStyle <> System.Windows.Forms.BorderStyle.None
        End Get
        Set(ByVal value As Boolean)
            MyBase.BorderStyle = If(value, System.Windows.Forms.BorderStyle.FixedSingle, System.Windows.Forms.BorderStyle.None)
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' EnabledChange is raised after the base control has been updated, so handlers read
            ' the new state.
            MyBase.Enabled = value
            RaiseEvent EnabledChange(Me.ParentForm, EventArgs.Empty)
        End Set
    End Property

    Public Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(value As Color)
            MyBase.ForeColor = value

        End Set
    End Property

    ''' <summary>
    ''' The caption shows the control's Text; colours and font come to it from the control.
    ''' </summary>
    Public Overrides Sub Refresh()
        ' Refresh can be reached through the Text setter before Title exists; the guard makes such
        ' calls do nothing.
        If Title Is Nothing Then Exit Sub
        Title.Text = Me.Text
        ' Resizing runs before the base repaint, so the repaint uses the new layout.
        SizeControl()
        MyBase.Refresh()
    End Sub

    Private Sub Title_Click(sender As Object, e As EventArgs) Handles Title.Click
        ' The first argument is always 0 for a click on the caption and 1 for Cancel, so a handler
        ' shared by both can tell them apart.
        RaiseEvent Click(0, Me.ParentForm, e)
    End Sub

    Private Sub Title_MouseEnter(sender As Object, e As EventArgs) Handles Title.MouseEnter
        vHover = True
        ' The underlined font keeps the control's own style bits; for example a Bold font becomes
        ' Bold plus Underline. vHover is set whether or not the underline is on.
        If mHoverUnderline Then Title.Font = New Font(Me.Font, Me.Font.Style Or FontStyle.Underline)
    End Sub

    Private Sub Title_MouseLeave(sender As Object, e As EventArgs) Handles Title.MouseLeave
        vHover = False
        ' ResetFont returns Title to its ambient font, which comes from this control, and it runs
        ' even when no underline was applied.
        Title.ResetFont()
    End Sub

    Private Sub Title_MouseDown(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub Title_MouseUp(sender As Object, e As EventArgs)

    End Sub

    Private Sub Title_DoubleClick(sender As Object, e As EventArgs) Handles Title.DoubleClick
        RaiseEvent DoubleClick(Me.ParentForm, e)
    End Sub

    Private Sub imgCancel_MouseDown(sender As Object, e As MouseEventArgs) Handles imgCancel.MouseDown
        ' The Fixed3D border gives a pressed look only while the button is held; MouseUp always
        ' sets it back to None.
        imgCancel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' Releasing the mouse over the cancel image raises Cancel.
    ''' </summary>
    Private Sub imgCancel_MouseUp(sender As Object, e As MouseEventArgs) Handles imgCancel.MouseUp
        imgCancel.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' WinForms captures the mouse on MouseDown, so MouseUp reaches imgCancel even when the
        ' pointer is released elsewhere. The Contains test means that dragging off the image
        ' before releasing raises nothing.
        If imgCancel.ClientRectangle.Contains(e.Location) Then RaiseEvent Cancel(1, Me.ParentForm, e)
    End Sub

    Public Sub InitProperties()
        ' The field is set directly, so HoverUnderlineChange is not raised during construction.
        ' CancelButton goes through its property so that the image's visibility matches the flag.
        mHoverUnderline = True
        Me.CancelButton = True
        SizeControl()
    End Sub

    Private Sub TitleBar_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Each resize of the bar re-runs the layout rule in SizeControl.
        SizeControl()
    End Sub

    ''' <summary>
    ''' The cancel image takes a square at the right end as high as the bar.
    ''' </summary>
    Public Sub SizeControl()
        ' The guard makes the method do nothing when it is reached before imgCancel exists.
        If imgCancel Is Nothing Then Exit Sub
        ' Only the width is set: for a picTitleBar client height of 24, imgCancel becomes 24 wide,
        ' and its height and position are left as they are.
        imgCancel.Width = picTitleBar.ClientSize.Height

    End Sub

End Class
End Namespace
