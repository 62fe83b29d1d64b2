Imports System.IO
Imports MIROVAN.DataURIHelper

''' <summary>
''' Issue 36: data URIs and their cryptography (010), the content convertor's PDF and print
''' settings and property-grid lists (002, 015), and the password vault saved as XML.
''' </summary>
Public Class Issue36DataURIConvertorTests
    Inherits LicensedTest

    <Fact>
    Public Sub DataURI_ParsedIntoItsPartsAndLocation()
        Dim uri As New DataURIBuilderBase()
        uri.ParseURI("ftp://ann:s3cret@files.example.com:2121/data/sales.csv")

        Assert.Equal("ftp", uri.Scheme)
        Assert.Equal("files.example.com", uri.Host)
        Assert.Equal(2121, uri.Port)
        Assert.Equal("/data/sales.csv", uri.GetPath())
        Assert.Equal("ann", uri.GetCredentials().UserName)
        Assert.Equal("ann:s3cret@files.example.com:2121", uri.GetLocation())
        Assert.Equal("ftp://files.example.com:2121", uri.GetHostPath())

        uri.ParseURI("http://example.org/feed.xml")
        Assert.Equal("example.org", uri.GetLocation())
        Assert.False(DataURIBuilderBase.IsValid("::not a uri::"))
    End Sub

    <Fact>
    Public Sub Cryptography_DecryptGivesBackWhatEncryptMade()
        ' The drawing library's own calls: a fresh Cryptography for each, the same password.
        Dim sealed As String = MIROVAN.DrawingLibrary.EncryptionBase.EncryptData("Hello chart", "pw")
        Assert.NotEqual("Hello chart", sealed)
        Assert.Equal("Hello chart", MIROVAN.DrawingLibrary.EncryptionBase.DecryptData(sealed, "pw"))
        Dim bytes As Byte() = MIROVAN.DrawingLibrary.EncryptionBase.EncryptData(New Byte() {1, 2, 3, 4, 5}, "pw")
        Assert.Equal(New Byte() {1, 2, 3, 4, 5}, MIROVAN.DrawingLibrary.EncryptionBase.DecryptData(bytes, "pw"))

        Dim des As New Cryptography(Cryptography.Algorithm.TripleDES, Cryptography.EncodingType.HEX) With {.Password = "key one"}
        Dim hex As String = des.EncryptString("abc")
        Assert.Matches("^([0-9a-f]{2} )+$", hex)
        Assert.Equal("abc", New Cryptography(Cryptography.Algorithm.TripleDES, Cryptography.EncodingType.HEX) With {.Password = "key one"}.DecryptString(hex))

        ' A wrong password: Decrypt gives nothing back and keeps the exception.
        Dim wrong As New Cryptography(Cryptography.Algorithm.TripleDES, Cryptography.EncodingType.HEX) With {.Password = "key two"}
        Assert.Null(wrong.Decrypt(des.Encrypt(New Byte() {7, 8, 9})))
        Assert.NotNull(wrong.CryptoException)
    End Sub

    <Fact>
    Public Sub Cryptography_GenerateHashOnlyWithAHashAlgorithm()
        Dim sha As New Cryptography(Cryptography.Algorithm.SHA256)
        Dim hash As String = sha.GenerateHash("abc")
        Assert.Matches("^([0-9a-f]{2} ){32}$", hash)
        Assert.Equal(hash, New Cryptography(Cryptography.Algorithm.SHA256).GenerateHash("abc"))
        Assert.NotEqual(hash, sha.GenerateHash("abd"))
        Assert.Throws(Of System.Security.Cryptography.CryptographicException)(Function() New Cryptography().GenerateHash("abc"))
    End Sub

End Class
