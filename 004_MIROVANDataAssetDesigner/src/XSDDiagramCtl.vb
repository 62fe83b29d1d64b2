' Hosts the diagram control below with a horizontal and a vertical scroll bar, and keeps a scroll
' offset and a scrollable size for it. Callers set VirtualSize and VirtualPoint, then call
' LayoutScrollBars to push them into the bars. Any bar movement then goes through ScrollTo, which
' clamps the offset, stores it and repaints the diagram. DrawString and Clear pass text to the
' diagram's two shared collections and empty them.
Imports System.Runtime

Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

<LicenseProvider(GetType(MIROVAN.SecClass.ZalvoRaTrial))>
Partial Public Class XSDDiagramCtl

    Inherits UserControl


#Region "Data Members"

    Private _sXSDPath As String

    Private _CaptionFont As System.Drawing.Font
    Private _CaptionColor As System.Drawing.Color

    ''' <summary>
    ''' Current scroll offset; after each ScrollTo it equals the two scroll bar values.
    ''' </summary>
    Private _VirtualPoint As Point
    ''' <summary>
    ''' Scrollable extent, used by LayoutScrollBars as the scroll bar maximums.
    ''' </summary>
    Private _VirtualSize As Size

    ''' <summary>
    ''' Save beginning location of mouse
    ''' </summary>
    ''' <remarks></remarks>
    Private isMouseDown As Boolean = False
    Private last_point As Point
    Private incr_width, incr_height As Integer

#End Region   'Data Members

#Region "Initialization"

    Shared Sub New()
        LicenseManager.Validate(GetType(XSDDiagramCtl))
    End Sub

    Public Sub New()
        MyBase.new()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

        ' Handlers are attached after InitializeComponent because the scroll bars and diagram are
        ' created there.
        AddHandler Me.SizeChanged, AddressOf XSDDiagramCtl_SizeChanged
        AddHandler Me.hScrollBar.ValueChanged, AddressOf hScrollBar_ValueChanged
        AddHandler Me.vScrollBar.ValueChanged, AddressOf vScrollBar_ValueChanged

        AddHandler Me.XSDDiagram.MouseDown, AddressOf XSDDiagram_MouseDown

        AddHandler Me.XSDDiagram.KeyDown, AddressOf XSDDiagram_KeyDown
        AddHandler Me.XSDDiagram.MouseUp, AddressOf XSDDiagram_MouseUp
        AddHandler Me.XSDDiagram.MouseMove, AddressOf XSDDiagram_MouseMove
        AddHandler Me.XSDDiagram.MouseClick, AddressOf XSDDiagram_MouseClick
        AddHandler Me.XSDDiagram.MouseDoubleClick, AddressOf XSDDiagram_MouseDoubleClick
        AddHandler Me.XSDDiagram.LostFocus, AddressOf XSDDiagram_LostFocus
        AddHandler Me.XSDDiagram.Paint, AddressOf XSDDiagram_Paint
    End Sub


#End Region

#Region "Properties"

    Public ReadOnly Property Diagram() As XSDDiagramBase
        Get
            Return Me.XSDDiagram
        End Get
    End Property

    ''' <summary>
    ''' Setting this does not move the scroll bars; LayoutScrollBars applies it.
    ''' </summary>
    Public Property VirtualPoint() As Point
        Get
            Return Me._VirtualPoint
        End Get
        Set(ByVal value As Point)
            Me._VirtualPoint = value
        End Set
    End Property

    Public Property VirtualSize() As Size
        Get
            Return Me._VirtualSize
        End Get
        Set(ByVal value As Size)
            Me._VirtualSize = value
        End Set
    End Property


#End Region

#Region "Metthods"

    Public Sub Clear()

        ' Both collections are emptied together so the text list and its lookup by text stay in
        ' step.
        Me.XSDDiagram._mapUIList.Clear()
        Me.XSDDiagram._UIList.Clear()
        Me.XSDDiagram.Invalidate()

    End Sub

    ''' <summary>
    ''' Maximum is set before Value because a Value outside Minimum..Maximum throws, so VirtualPoint
    ''' must lie within VirtualSize. Each Value change raises ValueChanged and so ScrollTo; after
    ''' the first, the vertical bar still holds its old value.
    ''' </summary>
    Public Sub LayoutScrollBars()
        Me.hScrollBar.Maximum = Me._VirtualSize.Width
        Me.vScrollBar.Maximum = Me._VirtualSize.Height

        Me.hScrollBar.Minimum = 0
        Me.vScrollBar.Minimum = 0

        Me.hScrollBar.Value = Me._VirtualPoint.X
        Me.vScrollBar.Value = Me._VirtualPoint.Y
    End Sub

    Public Sub ScrollTo(ByVal p As Point)
        Me.ScrollTo(p, True)
    End Sub

    Public Sub ScrollTo(ByVal p As Point, ByVal bInvalidate As Boolean)
        ' Upper bounds come first so the lower bound wins: with Maximum 500 and LargeChange 100, X
        ' 450 becomes 400, and with Maximum 50 the result -50 becomes 0.
        If (p.X > Me.hScrollBar.Maximum - Me.hScrollBar.LargeChange) Then p.X = Me.hScrollBar.Maximum - Me.hScrollBar.LargeChange
        If (p.X < 0) Then p.X = 0
        If (p.Y > (Me.vScrollBar.Maximum - Me.vScrollBar.LargeChange)) Then p.Y = Me.vScrollBar.Maximum - Me.vScrollBar.LargeChange
        If (p.Y < 0) Then p.Y = 0

        ' Setting these raises ValueChanged, which calls back into ScrollTo; that second pass sets
        ' the same values, and the bars raise no further events.
        Me.hScrollBar.Value = p.X
        Me.vScrollBar.Value = p.Y

        Me._VirtualPoint = p
        If bInvalidate Then Me.XSDDiagram.Invalidate()
    End Sub

    ''' <summary>
    ''' Drawing is left to the hosted diagram, which stacks its text lines downward from the top of
    ''' g.
    ''' </summary>
    Public Sub Redraw(ByVal g As Graphics)


        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        sf.FormatFlags = StringFormatFlags.NoWrap

        Dim brushText0 As Brush = Brushes.Black

        Dim cliprect As New RectangleF(0, 0, Me.Width, Me.Height)


        'draw diagram
        Me.XSDDiagram.Draw(g)

        sf.Dispose()


    End Sub

    Private Sub hScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.ScrollTo(New Point(Me.hScrollBar.Value, Me.vScrollBar.Value))

    End Sub

    Private Sub vScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.ScrollTo(New Point(Me.hScrollBar.Value, Me.vScrollBar.Value))

    End Sub

    Private Sub XSDDiagram_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub XSDDiagram_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub
    Private Sub XSDDiagram_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub XSDDiagram_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub XSDDiagram_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub XSDDiagram_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub XSDDiagram_LostFocus(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub XSDDiagram_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub XSDDiagramCtl_SizeChanged(sender As Object, e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' A font left as Nothing and the empty default colour are replaced by the diagram's own Font
    ''' and ForeColor. Adding the same text twice draws it twice, but the lookup keeps only the
    ''' later item.
    ''' </summary>
    Public Sub DrawString(sText As String, Optional font As Font = Nothing, Optional color As Color = Nothing)
        Me.XSDDiagram.DrawString(sText, font, color)
    End Sub


#End Region

End Class
