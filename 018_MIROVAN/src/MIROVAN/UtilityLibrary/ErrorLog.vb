Namespace MIROVAN.UtilityLibrary
<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class ErrorLog

   Shared Sub New()
      Bootstrap.LicenseBootstrap.Initialize()
      System.ComponentModel.LicenseManager.Validate(GetType(ErrorLog))
   End Sub

   Public Sub New()
   End Sub

   ''' <summary>
   ''' Deletes the error log. Any failure, such as a locked or protected file, is cleared and
   ''' dropped, so the caller cannot tell whether the file is gone.
   ''' </summary>
   Public Shared Sub Delete()
      'Routine:       Delete
      'Description:   Deletes the log file
      'Parameters:    None

      On Error GoTo ErrHandler

      '***********************************************
      ' Check for valid file name
      '***********************************************
      If ErrorControl.LogFileName = vbNullString Then
         ' This writes the default name back into the shared setting, so later log calls also use
         ' it. An unset name is Nothing, and Nothing = vbNullString is True in Visual Basic.
         ErrorControl.LogFileName = ErrorConstants.LOG_FILE_NAME_DEFAULT
      End If

      '***********************************************
      ' Remove the error log file
      '***********************************************
      If IO.File.Exists(ErrorControl.LogFileName) = True Then
         IO.File.Delete(ErrorControl.LogFileName)
      End If

      Exit Sub
ErrHandler:
      Err.Clear()
      Exit Sub

   End Sub

   Public Shared Sub Show()
      'Routine:       Show
      'Description:   Reads the contents of the log file
      '               and displays it in a window
      'Parameters:    None

      '***********************************************
      ' Declare local variables
      '***********************************************
      Dim lsLogContents As String
      Dim lcErrorLog As Collection

      ' Call function to read the log
      lcErrorLog = ErrorLog.List
      ' List returns Nothing when the file is missing or a read fails, and an empty collection for
      ' an empty file. Both cases are checked here.
      If lcErrorLog Is Nothing Then Exit Sub
      If lcErrorLog.Count <= 0 Then Exit Sub

      ' Add log contents to the display string
      For Each loLine As Object In lcErrorLog
         lsLogContents = lsLogContents & CStr(loLine) & vbCrLf
      Next
      MsgBox(lsLogContents)
      ErrorTrace.Dump(lsLogContents)

   End Sub

   ''' <summary>
   ''' Returns one item per line, in file order, in a 1-based VB Collection. Returns Nothing when
   ''' the file does not exist, or when an error is reported through ErrorControl.ErrorHandler.
   ''' </summary>
   Public Shared Function List() As Collection
      'Routine:       List
      'Description:   Reads the contents of the error log
      'Parameters:    None

      On Error GoTo ErrHandler
      '***********************************************
      ' Declare local variables
      '***********************************************
      Dim ltJC_TextStream As IO.StreamReader

      Dim lsReadString As String

      Dim lcErrorLog As New Collection
      Dim liMsgBoxResult As DialogResult

      '***********************************************
      ' Check for valid file name
      '***********************************************
      If ErrorControl.LogFileName = vbNullString Then
         ' This fallback writes into ErrorControl.LogFileName, so it persists for later calls.
         ErrorControl.LogFileName = ErrorConstants.LOG_FILE_NAME_DEFAULT
      End If

      '***********************************************
      ' Try to open a text stream for reading
      '***********************************************
      If IO.File.Exists(ErrorControl.LogFileName) = False Then
         ' A missing file gives Nothing, not an empty collection.
         Exit Function
      End If

      ltJC_TextStream = New IO.StreamReader(ErrorControl.LogFileName)

      If ltJC_TextStream Is Nothing Then GoTo ExitRoutine

      '***********************************************
      ' Read error log file contents
      '***********************************************
      Do While ltJC_TextStream.EndOfStream <> True

         lsReadString = ltJC_TextStream.ReadLine()

         lcErrorLog.Add(lsReadString)

      Loop
      ltJC_TextStream.Close()

      Return lcErrorLog
ExitRoutine:
      Exit Function
ErrHandler:
      liMsgBoxResult = ErrorControl.ErrorHandler(Err, , "Error Log Read Error")
      If ltJC_TextStream IsNot Nothing Then ltJC_TextStream.Close()

      Exit Function

   End Function

End Class
End Namespace
