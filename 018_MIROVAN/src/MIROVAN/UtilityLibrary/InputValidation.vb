Imports System.ComponentModel
Imports System.Windows.Forms

Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Performs Various Input Validation Checks
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> Public Class InputValidation

    Shared Sub New()
        LicenseManager.Validate(GetType(InputValidation))
    End Sub

    ''' <summary>
    ''' Tests Keypress Input, and provides Error Output on Errored Input
    ''' </summary>
    ''' <param name="KeyAsci">The Current Value to be Tested</param>
    ''' <returns>True on Error, False on no Error.</returns>
    Public Shared Function IsNumericKeypress(ByRef KeyAsci As Short, Optional ByVal CustomError As String = "") As Boolean

        ' Backspace is always let through so the user can still edit.
        If KeyAsci = Keys.Back Then
            IsNumericKeypress = False
            Exit Function
        End If

        If Not IsNumeric(Chr(KeyAsci)) Then

            ' CustomError is joined directly before the character with no separator. One modal box
            ' is shown per rejected key.
            MessageBox.Show(CustomError & Chr(KeyAsci) & " is not a number." & ControlChars.NewLine & " Please only input numbers.", "Invalid Input Entered", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' Zeroing the ByRef code lets a KeyPress handler cancel the keystroke.
            KeyAsci = 0
            IsNumericKeypress = True


        End If

    End Function

End Class
End Namespace
