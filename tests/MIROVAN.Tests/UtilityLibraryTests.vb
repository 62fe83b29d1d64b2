Imports MIROVAN.UtilityLibrary

Public Class UtilityLibraryTests
    Inherits LicensedTest

    <Fact>
    Public Sub StringEncryption_RoundTripsThroughAes()
        Dim secret = StringEncryption.AES_Encrypt("Quarterly sales report", "pass phrase")
        Assert.NotEqual("Quarterly sales report", secret)
        Assert.Equal("Quarterly sales report", StringEncryption.AES_Decrypt(secret, "pass phrase"))
    End Sub

End Class
