Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' A dial laid over a form while it works: while IsWaiting is True its spokes turn, one step on
''' each tick of its timer; when IsWaiting is False the timer stops and nothing is drawn.
''' </summary>
Public Class WaitDial
    Inherits System.Windows.Forms.UserControl

    Private Const Spokes As Integer = 12

    Private WithEvents _timer As New System.Windows.Forms.Timer With {.Interval = 100}
    Private _isWaiting As Boolean
    Private _step As Integer

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    <DefaultValue(False), Category("Behavior"), Description("True while the dial turns.")>
    Public Property IsWaiting() As Boolean
        Get
            Return _isWaiting
        End Get
        Set(ByVal value As Boolean)
            _isWaiting = value
            _timer.Enabled = value
            Invalidate()
        End Set
    End Property

    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        _step = (_step + 1) Mod Spokes
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Not _isWaiting Then Return

        Dim radius As Single = Math.Max(8, Math.Min(Width, Height) \ 10)
        Dim center As New PointF(Width / 2.0F, Height / 2.0F)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' The spoke at the current step is the darkest; the ones behind it fade out.
        For i As Integer = 0 To Spokes - 1
            Dim angle As Double = 2 * Math.PI * i / Spokes
            Dim fade As Integer = ((i - _step + Spokes) Mod Spokes)
            Using pen As New Pen(Color.FromArgb(255 - fade * 18, ForeColor), Math.Max(2.0F, radius / 5))
                pen.StartCap = LineCap.Round
                pen.EndCap = LineCap.Round
                e.Graphics.DrawLine(pen,
                    CSng(center.X + Math.Cos(angle) * radius / 2), CSng(center.Y + Math.Sin(angle) * radius / 2),
                    CSng(center.X + Math.Cos(angle) * radius), CSng(center.Y + Math.Sin(angle) * radius))
            End Using
        Next
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
