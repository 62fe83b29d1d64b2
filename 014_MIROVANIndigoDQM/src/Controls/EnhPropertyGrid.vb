Imports System.Reflection

Namespace Global.MIROVAN.EnhPropertyGrid

    ''' <summary>
    ''' The property grid of the options pages, the feed store and the properties page: a
    ''' PropertyGrid whose label column can be sized to its labels or to a share of its width.
    ''' </summary>
    Public Class EnhPropertyGrid
        Inherits System.Windows.Forms.PropertyGrid

        ''' <summary>
        ''' Raised when the host must reload the object shown, as the properties page handles it.
        ''' </summary>
        Public Event ResetRequired As EventHandler

        ''' <summary>
        ''' Set by the designers; the grid draws with the system's renderer either way.
        ''' </summary>
        Public Property UseThemedRendering As Boolean

        ''' <summary>
        ''' Widens or narrows the label column so that the longest label of the items shown fits.
        ''' </summary>
        Public Sub BestFitColumns()
            Dim root As GridItem = Me.SelectedGridItem
            If root Is Nothing Then Return
            While root.Parent IsNot Nothing
                root = root.Parent
            End While

            Dim widest As Integer = 0
            MeasureLabels(root.GridItems, 1, widest)
            If widest = 0 Then Return
            MoveSplitterTo(Math.Min(widest + 8, Me.Width - 40))
        End Sub

        ''' <summary>
        ''' Sets the label column to the given share of the grid's width (1/3 = a third).
        ''' </summary>
        Public Sub SetFixedGroupLabelColumnWidth(ByVal share As Double)
            MoveSplitterTo(CInt(Me.Width * share))
        End Sub

        Private Sub MeasureLabels(ByVal items As GridItemCollection, ByVal depth As Integer, ByRef widest As Integer)
            For Each item As GridItem In items
                Dim width As Integer = TextRenderer.MeasureText(item.Label, Me.Font).Width + depth * 16
                If width > widest Then widest = width
                If item.Expanded Then MeasureLabels(item.GridItems, depth + 1, widest)
            Next
        End Sub

        ''' <summary>
        ''' The grid's inner view holds the splitter: .NET moves it by MoveSplitterTo, Mono's
        ''' view by its SplitterLocation.
        ''' </summary>
        Private Sub MoveSplitterTo(ByVal x As Integer)
            If x <= 0 Then Return
            Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            Dim field As FieldInfo = GetType(PropertyGrid).GetField("gridView", flags)
            If field Is Nothing Then field = GetType(PropertyGrid).GetField("property_grid_view", flags)
            If field Is Nothing Then Return
            Dim view As Object = field.GetValue(Me)
            If view Is Nothing Then Return

            Dim move As MethodInfo = view.GetType().GetMethod("MoveSplitterTo", flags)
            If move IsNot Nothing Then
                move.Invoke(view, New Object() {x})
                Return
            End If
            Dim location As PropertyInfo = view.GetType().GetProperty("SplitterLocation", flags)
            If location IsNot Nothing AndAlso location.CanWrite Then location.SetValue(view, x, Nothing)
        End Sub

    End Class

End Namespace
