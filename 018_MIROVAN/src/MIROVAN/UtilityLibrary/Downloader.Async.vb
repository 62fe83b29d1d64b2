Option Strict On
Imports System.Net

Namespace MIROVAN.UtilityLibrary

Partial Public Class Downloader

    ''' <summary>
    ''' Sends the request for Uri and waits up to AsyncTimeOut seconds for its response. Returns the
    ''' response text, or an empty string when the wait runs out (Cancelled is then True).
    ''' </summary>
    Private Function BeginDownloadString(ByVal Uri As Uri) As Object
        Dim state As New WebRequestState
        state.Request = WebRequest.Create(Uri)
        state.Request.Credentials = CredentialCache.DefaultCredentials
        Me.Download = state
        Me.IsDownloading = True
        Try
            Dim pending As IAsyncResult = state.Request.BeginGetResponse(Nothing, Nothing)
            If Not pending.AsyncWaitHandle.WaitOne(Me.AsyncTimeOut * 1000) Then
                state.TimeOut = True
                state.Request.Abort()
                Return String.Empty
            End If
            state.Response = state.Request.EndGetResponse(pending)
            state.IsCompleted = True
            Return Me.DataRead(state.Response)
        Finally
            Me.CloseDownload()
        End Try
    End Function

End Class

End Namespace
