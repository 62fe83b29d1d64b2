Imports MIROVAN.DataAssetDesigner
Namespace Global.ErrorHandling
    Friend Module modCommon
#Region "Constants"
        ''' <summary>
        ''' Being a Const, changing this takes a rebuild, not a setting.
        ''' </summary>
        Public Const ALLOW_LOG_ERROR As Boolean = False

        Public Const BASE_ERROR_TITLE As String = "Error"
#End Region

#Region "Data Objects"
        ''' <summary>
        ''' These are module-level, one shared slot each, so every recorded error replaces the
        ''' previous one; read them before the next error.
        ''' </summary>
        Public lastErrorNumber As Integer
        Public lastErrorUser As Object
        Public lastErrorString As Object
#End Region

#Region " Handle Error Code Received"
        ''' <summary>
        ''' Every argument is optional, so a bare call is valid; bPrompt defaults to True.
        ''' </summary>
        Public Function HandleErrorTrap(Optional ByVal ErrObj As ErrObject = Nothing, Optional ByVal showMessage As String = "", Optional ByVal bPrompt As Boolean = True) As MIROVAN.DataAssetDesigner.ErrorConstants.ErrorUserSelect
            Return Nothing
        End Function
#End Region

#Region "Other Error Handling Methods"
        Private Sub ExecErrorRaise(ByVal errorValue As Object, ByVal message As Object)
        End Sub

        Private Function GetErrorText(ByVal errorValue As Object, ByVal defaultText As Object) As String
            Return Nothing
        End Function

        Public Function WriteErrorLog(ByVal [Error] As Object, ByVal LogControl As Object, Optional ByVal eMessage As String = "", Optional ByVal ModuleName As String = "") As Boolean
            Return True
        End Function
#End Region

#Region " Handle Confirm Prompts Code Received "
        Public Function GetConfirmResult() As Microsoft.VisualBasic.MsgBoxResult
            Return Nothing
        End Function
#End Region
    End Module
End Namespace
