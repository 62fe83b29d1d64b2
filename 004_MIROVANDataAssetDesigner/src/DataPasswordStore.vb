''' <summary>
''' The passwords the password management form works on.
''' </summary>
Public Class DataPasswordStore
    Inherits List(Of MIROVAN.PasswordVault.DataPassword)
End Class
