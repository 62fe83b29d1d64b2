''' <summary>
''' Lets the user pick a day on a month calendar, set and read as a date string through
''' SelectedDate.
''' </summary>
Public Class InsertDateForm
#Region "Private Properties "
    Private _Date As String

#End Region

#Region "Public methods "

    Public Property SelectedDate() As String
        Get
            ' Reads the calendar, not the stored field, so it returns the user's pick in long date
            ' form.
            Return Me.MonthCalendar1.SelectionStart.ToLongDateString
        End Get
        Set(ByVal Value As String)
            _Date = Value
            ' An unparsable string makes Convert.ToDateTime throw before the calendar changes.
            Me.MonthCalendar1.SetDate(Convert.ToDateTime(_Date))
        End Set
    End Property

#End Region


#Region "Event constructor "
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    End Sub

    Private Sub frmChooseDate_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
    End Sub
#End Region

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(InsertDateForm))
    End Sub

End Class
