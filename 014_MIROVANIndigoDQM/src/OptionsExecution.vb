Public Class OptionsExecution

#Region " Control Events "

    Private Sub OptionsExecution_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Copies checkbox states into the settings; the designer checks all three boxes, so untouched
    ''' boxes set every flag True.
    ''' </summary>
    Public Sub LoadSettings()


        Settings.EnableDataCommandAutoExecute = chkEnableDataCommandAutoExecute.Checked
        Settings.EnableExecutionPlanAutoExecute = chkEnableExecutionPlanAutoExecute.Checked
        Settings.ScheduleUpdateViews = chkScheduleUpdateViews.Checked


    End Sub

#End Region


End Class
