Imports MIROVAN.UtilityLibrary

Namespace MIROVAN.CoreLib

    ''' <summary>
    ''' What the error dialogs share with the code that shows them: whether a box is still up, the
    ''' button the user chose, and the profile whose company the dialogs name as the contact.
    ''' </summary>
    Public Module ErrorDialogState

        ''' <summary>
        ''' True while an error box waits for the user; its buttons set it False.
        ''' </summary>
        Public ucIsActive As Boolean

        Public ucUserSelected As ErrorConstants.ErrorUserSelect

        Public ucUserProfile As New UserProfile

    End Module

    ''' <summary>
    ''' The user's organisation as the error dialogs show it.
    ''' </summary>
    Public Class UserProfile

        ''' <summary>
        ''' Starts as the company named by the running program.
        ''' </summary>
        Public Property ClientCompanyName As String = Application.CompanyName

    End Class

End Namespace
