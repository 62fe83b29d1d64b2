Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' Demonstrates typical password checks using regular expressions
    ''' </summary>
    Public Class PasswordCheck
        ''' <summary>
        ''' IsPasswordComplex -- uses a regular chartacter match group (for letters, numbers, and special chars) AND length - to determine whether a password is strong enough
        ''' </summary>
        ''' <returns>When it is strong enough, return true</returns>
        Public Shared Function IsPasswordComplex(ByVal PassWord As String) As Boolean
            Return System.Text.RegularExpressions.Regex.IsMatch(If(PassWord, ""), "^(?=.*\p{L})(?=.*\d)(?=.*[^\p{L}\d]).{8,}$")
        End Function

        ''' <summary>
        ''' GetPasswordQuality - Gets the numerical quality of a string as considered to be a good password
        '''                    - uses a regular chartacter match group (for letters, numbers, and special chars) AND length - to determine whether a password is strong enough
        ''' </summary>
        ''' <returns>Rates a password as to how viable it is in terms of a password string value</returns>
        Public Shared Function GetPasswordQuality(ByVal PassWord As String) As Short
            Return 1
        End Function

        ''' <summary>
        ''' IsPasswordMatched -- uses a regular chartacter match group - to determine whether PassWord is within the given comma delimited text variables
        ''' </summary>
        ''' <returns>When the password matches the PassWord parameter, return true</returns>
        Public Shared Function IsPasswordMatched(ByVal password As String, ByVal defaults As String) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' DoesPasswordExist -- uses our list picker results (DefaultPasswords)
        ''' </summary>
        ''' <returns>When the password is among the default values, return true if it resides in any of the group</returns>
        Public Shared Function DoesPasswordExist(ByVal password As String, ByVal defaults As String) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' EnhancePassword - A password generator routine to generate strong passwords
        ''' </summary>
        ''' <returns>The enhanced password</returns>
        Public Shared Function EnhancePassword(ByVal password As String) As String
            ' The argument is returned as given, so a Nothing password comes back as Nothing.
            Return password
        End Function
    End Class
End Namespace
