Namespace MIROVAN.UtilityLibrary
<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class ErrorTrace

   'structure to define the error trace stacks
   Private Shared m_asErrTrace() As String
   ''' <summary>
   ''' The count of pushed entries, which is also the next free slot. Pop lowers only this count, so
   ''' the array keeps its old entries above it.
   ''' </summary>
   Private Shared m_iErrTrace As Integer

   Shared Sub New()
      Bootstrap.LicenseBootstrap.Initialize()
      System.ComponentModel.LicenseManager.Validate(GetType(ErrorTrace))
   End Sub

   Public Sub New()
   End Sub

   ''' <summary>
   ''' ReDim Preserve to index n gives n + 1 slots and copies the array on every push. For example,
   ''' with a count of 2 the array becomes slots 0 to 2, slot 2 is written, and the count becomes 3.
   ''' </summary>
   Public Shared Sub Push(ByRef e As String)
      'Routine:      Push
      'Description:  Pushes a string onto the error trace stack.
      'Parameters:   e - Description string
      ReDim Preserve m_asErrTrace(m_iErrTrace)
      m_asErrTrace(m_iErrTrace) = e
      m_iErrTrace += 1
   End Sub

   ''' <summary>
   ''' Popping an empty stack does nothing. The popped slot is not cleared.
   ''' </summary>
   Public Shared Sub Pop()
      'Routine:      Pop
      'Description:  Pops a string off the error trace stack.
      'Parameters:   None
      If m_iErrTrace > 0 Then
         m_iErrTrace = m_iErrTrace - 1
      End If
   End Sub

   ''' <summary>
   ''' Reads TRACE.DAT from the current directory, not the application folder. If opening fails, the
   ''' function returns Nothing. If a read fails after opening, it returns the lines read so far
   ''' plus a marker line.
   ''' </summary>
   Public Shared Function List() As Collection
      'Routine:       List
      'Description:   Generates the collection of strings which represent the trace
      'Parameters:    None

      On Error GoTo ErrHandler
      '***********************************************
      ' Declare local variables
      '***********************************************
      Dim lcTrace As New Collection

      Dim liFileNumber As Integer
      Dim liLoopCounter As Integer

      '***********************************************
      ' Try to open the trace file for reading
      '***********************************************
      liLoopCounter = 0
      Dim ldDeadline As Date = DateAdd("s", 2, Now)
      Do
         ' FreeFile gives a file number not in use at the time of each attempt.
         liFileNumber = FreeFile()

         On Error Resume Next
         Err.Clear()
         FileOpen(liFileNumber, "TRACE.DAT", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
         ' Only a file that is there but locked is tried again; a missing file ends at once.
      Loop Until Err.Number = 0 Or Now > ldDeadline Or Not IO.File.Exists("TRACE.DAT")
      If Err.Number <> 0 Then GoTo ExitRoutine
      On Error GoTo ErrHandler

      Do While Not EOF(liFileNumber)
         ' Each line up to a line break becomes one item. Lines written by Dump keep the double
         ' quotes that WriteLine adds.
         lcTrace.Add(LineInput(liFileNumber))
      Loop
      FileClose(liFileNumber)

      Return lcTrace


ExitRoutine:
      Exit Function

ErrHandler:
      Err.Clear()
      If liFileNumber <> 0 Then FileClose(liFileNumber)
      ' Callers can get this text as the last item, after any lines read before the failure.
      lcTrace.Add("TRACE.DAT file not available.")
      Return lcTrace

   End Function

   ''' <summary>
   ''' Appends one entry to TRACE.DAT. Because e is ByRef, the caller's variable is emptied on both
   ''' the success and the error path.
   ''' </summary>
   Public Shared Sub Dump(ByRef e As String)
      'Routine:       Dump
      'Description:   Obtains the error trace dump
      'Parameters:    e - Byref return string

      On Error GoTo ErrHandler
      '***********************************************
      ' Declare local variables
      '***********************************************
      Dim liFileNumber As Integer
      Dim liLoopCounter As Integer

      '***********************************************
      ' Push the dump onto the stack
      '***********************************************
      If m_iErrTrace > 0 Then e = m_asErrTrace(m_iErrTrace - 1)
      ' The entry is pushed before the write and popped after it, so it stays on the stack only
      ' while the file is open.
      Push(e)

      '***********************************************
      ' Loop until error value obtained
      '***********************************************
      liLoopCounter = 0
      Dim ldDeadline As Date = DateAdd("s", 2, Now)
      Do
         liFileNumber = FreeFile()

         On Error Resume Next
         Err.Clear()
         FileOpen(liFileNumber, "TRACE.DAT", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
      Loop Until Err.Number = 0 Or Now > ldDeadline
      If Err.Number <> 0 Then
         Pop()
         GoTo ExitRoutine
      End If
      On Error GoTo ErrHandler

      '***********************************************
      ' Write to the file sequential
      '***********************************************
      WriteLine(liFileNumber, e)
      ' WriteLine puts the string in double quotes and ends the line. For example, abc is written
      ' as "abc".
      FileClose(liFileNumber) 'close it.

      '***********************************************
      ' Pop the dump from the stack
      '***********************************************
      Pop()
      e = vbNullString

ExitRoutine:
      Exit Sub

ErrHandler:
      Err.Clear()
      If liFileNumber <> 0 Then
         FileClose(liFileNumber)
         Pop()
      End If
      e = vbNullString

      Exit Sub

   End Sub

   ''' <summary>
   ''' Deletes TRACE.DAT in the current directory. The in-memory stack is left as it is, and errors
   ''' are dropped.
   ''' </summary>
   Public Shared Sub Clear()
      'Routine:      Clear
      'Description:  Removes the trace file
      'Parameters:   None

      On Error GoTo ErrHandler

      '***********************************************
      ' Check for valid file name
      '***********************************************
      If IO.File.Exists("TRACE.DAT") = True Then
         IO.File.Delete("TRACE.DAT")
      End If

      Exit Sub
ErrHandler:
      Err.Clear()
      Exit Sub

   End Sub

   ''' <summary>
   ''' Checks the error log file, not TRACE.DAT, to decide whether to go on. An empty or missing log
   ''' ends here.
   ''' </summary>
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
      If lcErrorLog Is Nothing Then Exit Sub
      If lcErrorLog.Count <= 0 Then Exit Sub

      ' Add log contents to the display string
      lsLogContents = ""
      For Each loEntry As Object In lcErrorLog
         lsLogContents &= CStr(loEntry) & vbCrLf
      Next
      MsgBox(lsLogContents)
      ErrorTrace.Dump(lsLogContents)

   End Sub

End Class
End Namespace
