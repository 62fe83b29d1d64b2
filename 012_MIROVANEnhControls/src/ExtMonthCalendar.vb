''' <summary>
''' Adds its own DoubleClick event to a month calendar and detects double clicks from mouse-down
''' timing and position. OnMouseDown records the last press point and tick count. A second
''' single-click press at exactly the same point within the system double-click time sets
''' DoubleClickTriggered and raises the event. OnDoubleClick forwards the base notification only
''' while that flag is set.
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Public Class ExtMonthCalendar
    Inherits System.Windows.Forms.MonthCalendar

    Private LastMousePosition As Point

    Private DblClickTimer As Long
    Private DoubleClickTriggered As Boolean


    Public Shadows Event DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(ExtMonthCalendar))
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A base double-click notification is passed on only once after the flag is set. Clearing the
    ''' flag means the next one needs a fresh detection.
    ''' </summary>
    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        If DoubleClickTriggered Then
            DoubleClickTriggered = False
            MyBase.OnDoubleClick(e)
            RaiseEvent DoubleClick(Me, e)
        End If
    End Sub


    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        If IsSamePosition(LastMousePosition, e.Location) Then
            If e.Clicks = 1 Then
                If DblClickTimer = 0 Then
                    DblClickTimer = Environment.TickCount
                Else
                    ' Example: a first press at tick 10000 stores 10000. A press at 10300 with a
                    ' 500 ms double-click time gives 300 <= 500, so it counts. A press at 10600
                    ' would restart the timing instead.
                    If (Math.Abs(DblClickTimer - Environment.TickCount) <= SystemInformation.DoubleClickTime) Then

                        Me.DoubleClickTriggered = True

                        DblClickTimer = 0

                        MyBase.OnDoubleClick(e)
                        RaiseEvent DoubleClick(Me, e)

                    Else

                        DblClickTimer = Environment.TickCount

                    End If
                End If
            Else
                ' A press with Clicks other than 1 clears the pending timestamp.
                DblClickTimer = 0
            End If
        Else
            DblClickTimer = Environment.TickCount
            LastMousePosition = e.Location
        End If

        MyBase.OnMouseDown(e)
    End Sub

    Private Function IsSamePosition(ByVal first As Point, ByVal second As Point) As Boolean

        Return first.Y = second.Y AndAlso first.X = second.X

    End Function

End Class
