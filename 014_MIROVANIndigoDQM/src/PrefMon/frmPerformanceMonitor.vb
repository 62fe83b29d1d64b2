Namespace Global.PrefMon

    ''' <summary>
    ''' The performance monitor that the data management tools open: a small window that shows this
    ''' process's processor time, memory and thread count, read again every second.
    ''' </summary>
    Public Class frmPerformanceMonitor
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' A WithEvents field, so the Handles clause on RefreshTimer_Tick binds to this timer; this
        ''' Windows Forms timer raises Tick on the UI thread, which lets ShowStats set the label
        ''' directly.
        ''' </summary>
        Private WithEvents RefreshTimer As System.Windows.Forms.Timer
        Private ReadOnly StatsLabel As System.Windows.Forms.Label

        Public Sub New()
            Me.Text = "Performance Monitor"
            Me.ClientSize = New System.Drawing.Size(320, 110)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen

            StatsLabel = New System.Windows.Forms.Label
            StatsLabel.Dock = System.Windows.Forms.DockStyle.Fill
            StatsLabel.Padding = New System.Windows.Forms.Padding(8)
            Me.Controls.Add(StatsLabel)

            RefreshTimer = New System.Windows.Forms.Timer
            RefreshTimer.Interval = 1000
            ' Filled once before the timer starts, so the label is not blank for the first second.
            ShowStats()
            RefreshTimer.Start()
        End Sub

        Private Sub ShowStats()
            ' GetCurrentProcess gives a new Process object on each call, and Using disposes each
            ' one every tick.
            Using current As Process = Process.GetCurrentProcess()
                ' Integer division turns bytes into KB, e.g. 52,428,800 \ 1024 = 51,200, shown by
                ' N0 as "51,200 KB"; hh shows only the hours part, so whole days of processor time
                ' are not shown.
                StatsLabel.Text = String.Format("Processor time: {0:hh\:mm\:ss}" & vbCrLf &
                                                "Working set: {1:N0} KB" & vbCrLf &
                                                "Managed memory: {2:N0} KB" & vbCrLf &
                                                "Threads: {3}",
                                                current.TotalProcessorTime, current.WorkingSet64 \ 1024,
                                                GC.GetTotalMemory(False) \ 1024, current.Threads.Count)
            End Using
        End Sub

        Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTimer.Tick
            ShowStats()
        End Sub

        ''' <summary>
        ''' The timer stops and is disposed before the base call, so no Tick runs after the form
        ''' closes.
        ''' </summary>
        Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
            RefreshTimer.Stop()
            RefreshTimer.Dispose()
            MyBase.OnFormClosed(e)
        End Sub

    End Class

End Namespace
