Namespace EnhControls

Partial Public Class ExtMonthCalendar
    Inherits MonthCalendar

    ' remember when the last mouse down message was
    Private LastClickTime As Long = 0

    ' remember where the last mouse down event was
    Private LastClickLocation As Point

    ' did the last mouse down event produce a double click (click 2 produces
    ' a double click, clicks 1, 3, 4 ... produce false because a single click is always
    ' followed by a possible double click)?
    Private FollowedByDoubleClick As Boolean = False

    ' a public event for double-clicking 
    Public Shadows Event DoubleClick(ByVal sender As Object, ByVal e As DoubleClickEventArgs)

    ' override the double click event and eat it
    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        ' ignore!
    End Sub

    ' override the mouse down to create a double click condition
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' get the tick count. This will wrap every 49.9 days, but if the user is that 
        ' slow, they deserve not to have their double click work
        Dim Clock As Long = Environment.TickCount

        ' think about the last click if ... 
        If _
            CloseTo(LastClickLocation, e.Location) AndAlso _
            ((Clock > LastClickTime) AndAlso (Clock - LastClickTime <= SystemInformation.DoubleClickTime)) AndAlso _
            Not FollowedByDoubleClick Then
            ' we clicked at about the same location, the clock hasn't wrapped,
            ' we are within the system double click time and we haven't just had a double click

            ' this is the second click, so raise a double click event instead of passing through to the base class (which has "ignored" our request)
            RaiseEvent DoubleClick(Me, New DoubleClickEventArgs(e.Location))

            ' remember the double click so we can not create a cascade
            FollowedByDoubleClick = True

        Else

            ' this is the first click, so pass it through to the underlying button
            MyBase.OnMouseDown(e)

            ' remember the click
            FollowedByDoubleClick = False

        End If

        ' always store the last click time and location
        LastClickTime = Clock
        ' The location is stored even after a double click, so a third press is compared with the
        ' second one, and FollowedByDoubleClick then rejects it.
        LastClickLocation = e.Location

    End Sub

    ' determine if the points p1 and p2 are close to each other based on the system double click size
    Private Function CloseTo(ByVal p1 As Point, ByVal p2 As Point) As Boolean
        ' Allows half of the system double-click area on each axis. For example, a width of 4
        ' allows 2 pixels either way; for a width of 5, CInt rounds 2.5 to 2.
        Return (Math.Abs(p2.X - p1.X) <= CInt(SystemInformation.DoubleClickSize.Width / 2)) AndAlso (Math.Abs(p2.Y - p1.Y) <= CInt(SystemInformation.DoubleClickSize.Height / 2))
    End Function

End Class
End Namespace
