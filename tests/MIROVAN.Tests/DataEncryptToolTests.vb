Imports System.Windows.Forms
Imports MIROVAN.DataEncryptTool

Public Class DataEncryptToolTests
    Inherits LicensedTest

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
