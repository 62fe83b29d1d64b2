Imports System.Runtime

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

<LicenseProvider(GetType(MIROVAN.SecClass.ZalvoRaTrial))>
Partial Public Class XSDDiagramBase
    Inherits UserControl

    ''' <summary>
    ''' Runs once before the type is first used. A failed licence check throws here, so no instance
    ''' can be created.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(XSDDiagramBase))
    End Sub

    Public Sub New()
        MyBase.New
        Me.InitializeComponent
        Me.InitializeStyle(Me)
        Return
    End Sub

    ''' <summary>
    ''' Returning True sends every key, arrows and Tab included, to the key events instead of focus
    ''' navigation.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal key As Keys) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The texts to draw, in order, and the same items by their text.
    ''' </summary>
    Friend _UIList As New List(Of DiagramText)
    Friend _mapUIList As New Dictionary(Of String, DiagramText)

    ''' <summary>
    ''' One text line of the diagram with the font and colour it is drawn in.
    ''' </summary>
    Friend Class DiagramText
        Public Text As String
        Public Font As Font
        Public Color As Color
    End Class

    Private Sub InitializeStyle(ByVal ctl As XSDDiagramBase)
        ctl.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' Adds a text line below the ones already drawn; a missing font or colour takes the control's own.
    ''' </summary>
    Public Sub DrawString(ByVal sText As String, ByVal font As Font, ByVal color As Color)
        Dim item As New DiagramText With {.Text = sText, .Font = If(font, Me.Font), .Color = If(color.IsEmpty, Me.ForeColor, color)}
        Me._UIList.Add(item)
        Me._mapUIList(sText) = item
        Me.Invalidate()
    End Sub

    Public Sub Draw(ByVal g As Graphics)
        Dim y As Single = 0
        For Each item As DiagramText In Me._UIList
            Using brush As New SolidBrush(item.Color)
                g.DrawString(item.Text, item.Font, brush, 0, y)
            End Using
            y += item.Font.GetHeight(g)
        Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Me.Draw(e.Graphics)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
    End Sub


End Class
