''' <summary>
''' Records which case the user picks from three option buttons as a VbStrConv value exposed through
''' TextCase. While the form is first loading, CheckedChanged events are ignored unless a mouse-down
''' on one of the buttons came first, so a button checked before any click does not count as a
''' choice. Timer1's first tick ends that window.
''' </summary>
Public Class TextCaseForm

    Private mFirstLoad As Boolean = True
    Private mRecentlyClicked As Boolean = False
    ''' <summary>
    ''' Set to True by every accepted choice and never reset in this class.
    ''' </summary>
    Private mCommitChange As Boolean = False

    Private mTextCase As VbStrConv

    Public Property TextCase() As VbStrConv
        Get
            Return mTextCase
        End Get
        Set(ByVal Value As VbStrConv)
            mTextCase = Value
        End Set
    End Property

    Private Sub optUpperCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUpperCase.CheckedChanged
        ' Both flags must hold to skip, so after Timer1 ticks every change is accepted.
        If mFirstLoad Then
            If Not mRecentlyClicked Then
                Exit Sub
            End If
        End If
        mCommitChange = True
        Me.TextCase = VbStrConv.Uppercase
    End Sub

    Private Sub optLowerCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLowerCase.CheckedChanged
        If mFirstLoad Then
            If Not mRecentlyClicked Then
                Exit Sub
            End If
        End If
        mCommitChange = True
        Me.TextCase = VbStrConv.Lowercase
    End Sub

    Private Sub optProperCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProperCase.CheckedChanged
        If mFirstLoad Then
            If Not mRecentlyClicked Then
                Exit Sub
            End If
        End If
        mCommitChange = True
        Me.TextCase = VbStrConv.ProperCase
    End Sub

    ''' <summary>
    ''' Marks a real click so the CheckedChanged that follows passes the first-load guard.
    ''' </summary>
    Private Sub optUpperCase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optUpperCase.MouseDown

        mRecentlyClicked = True
    End Sub


    Private Sub optLowerCase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optLowerCase.MouseDown

        mRecentlyClicked = True
    End Sub

    Private Sub optProperCase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optProperCase.MouseDown

        mRecentlyClicked = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Disabling the timer makes this a one-time switch; clearing mRecentlyClicked drops any
        ' click made during loading.
        mFirstLoad = False
        mRecentlyClicked = False
        Timer1.Enabled = False
    End Sub
End Class
