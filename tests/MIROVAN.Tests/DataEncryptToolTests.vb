Imports System.Windows.Forms
Imports MIROVAN.DataEncryptTool

Public Class DataEncryptToolTests
    Inherits LicensedTest

    <Fact>
    Public Sub EncrypterForm_EncryptData_EncryptsTheDataContentReversibly()
        Using form As New EncrypterForm()
            Dim content = form.Controls.Find("txtDataContent", True).Single()
            Dim encrypted = form.Controls.Find("txtDataEncrypted", True).Single()
            content.Text = "Quarterly sales: 1,204 units"

            form.DataEncryptToolStripMenu.PerformClick()

            Assert.False(form.EncryptionError)
            Assert.NotEqual("Quarterly sales: 1,204 units", form.DataEncrypted)
            Assert.Equal(form.DataEncrypted, encrypted.Text)
            Assert.Equal("Quarterly sales: 1,204 units", MIROVAN.UtilityLibrary.DataEncryption.DecryptData(form.DataEncrypted))
        End Using
    End Sub

    <Fact>
    Public Sub DecrypterForm_DecryptData_ShowsTheEncrypterFormsTextDecrypted()
        Dim encryptedText As String
        Using encrypter As New EncrypterForm()
            encrypter.Controls.Find("txtDataContent", True).Single().Text = "Quarterly sales: 1,204 units"
            encrypter.DataEncryptToolStripMenu.PerformClick()
            encryptedText = encrypter.DataEncrypted
        End Using

        Using form As New DecrypterForm()
            form.Controls.Find("txtDataEncrypted", True).Single().Text = encryptedText

            form.DataDecryptToolStripMenu.PerformClick()

            Assert.False(form.EncryptionError)
            Assert.Equal("Quarterly sales: 1,204 units", form.DataDecrypted)
            Assert.Equal("Quarterly sales: 1,204 units", form.Controls.Find("txtDataContent", True).Single().Text)
        End Using
    End Sub

End Class
