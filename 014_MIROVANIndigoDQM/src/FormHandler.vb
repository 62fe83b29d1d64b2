''' <summary>
''' The FormHandler classes provides members to manage and process form events.
''' </summary>
''' <remarks></remarks>
Public Class FormHandler

#Region " App Form Events "

  ''' <summary>
  ''' Raised when the app is closed
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Event AppClosed()

  ''' <summary>
  ''' Raised when a form is closed
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Event FormClosed()

#Region " Form Events "

  ''' <summary>
  ''' Triggers a form closed event
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnFormClosed()
    RaiseEvent FormClosed()
  End Sub

  ''' <summary>
  ''' Triggers an app closing event
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnAppClosed()
    RaiseEvent AppClosed()
  End Sub

#End Region

#End Region

End Class
