''' <summary>
''' The AddIns class provides members to mangage and determine the state and feature of specific applicaton addins
''' </summary>
''' <remarks></remarks>
Public Class AddIns

  ''' <summary>
  ''' Class defines constants that for controlling aspects of the Indigo DRD Addin
  ''' </summary>
  ''' <remarks></remarks>
  Public Class IndigoDRD

#Region " Properties Data "

    ''' <summary>
    ''' Checks if IndigoDRD is installed on the local machine
    ''' </summary>
    ''' <returns>Returns true if install</returns>
    ''' <remarks></remarks>
    Public Shared Function IsInstalled() As Boolean
      ' Returns True on every machine, without looking at the local install.
      Return True
    End Function

    ''' <summary>
    ''' Returns the locations for IndigoDRD Assm
    ''' </summary>
    ''' <returns>Returns the folder location</returns>
    ''' <remarks></remarks>
    Public Shared Function Location() As String

    End Function

#End Region

  End Class

  ''' <summary>
  ''' Being a Const, this value is built into callers when they are compiled, so changing it needs
  ''' them to be rebuilt.
  ''' </summary>
  Public Const ShowAddIns As Boolean = True

End Class
