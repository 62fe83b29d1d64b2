''' <summary>
''' Copies three execution options between Settings and this form's checkboxes in both directions:
''' LoadSettings fills the boxes from Settings, and SaveSettings writes the box states back.
''' </summary>
Public Class OptionsExecution

#Region " Control Events "

    Private Sub OptionsExecution_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Shows the settings in the checkboxes.
    ''' </summary>
    Public Sub LoadSettings()


        chkEnableDataCommandAutoExecute.Checked = Settings.EnableDataCommandAutoExecute
        chkEnableExecutionPlanAutoExecute.Checked = Settings.EnableExecutionPlanAutoExecute
        chkScheduleUpdateViews.Checked = Settings.ScheduleUpdateViews


    End Sub

    ''' <summary>
    ''' Copies checkbox states into the settings.
    ''' </summary>
    Public Sub SaveSettings()

        ' Each assignment mirrors one in LoadSettings, so a new option must be added to both
        ' methods to round-trip.
        Settings.EnableDataCommandAutoExecute = chkEnableDataCommandAutoExecute.Checked
        Settings.EnableExecutionPlanAutoExecute = chkEnableExecutionPlanAutoExecute.Checked
        Settings.ScheduleUpdateViews = chkScheduleUpdateViews.Checked

    End Sub

#End Region


End Class
