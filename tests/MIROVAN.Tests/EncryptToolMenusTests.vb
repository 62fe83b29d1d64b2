Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataEncryptTool
Imports MIROVAN.UtilityLibrary

''' <summary>
''' The encryption and decryption tools' items (File, Edit, Data, Tools and the text
''' boxes' context menus), clicked as a user clicks them in the windows IndigoDQM's Security menu
''' opens.
''' </summary>
Public Class EncryptToolMenusTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "encrypttools-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Encryption tool: its menu shows, as the decrypter's; Open reads a file into Data Content, Save
    ''' And Encrypt As writes its cipher, Send as Email mails the shown text, the recent files list
    ''' opens the file again, Tools > Open + Decrypt Data hands the cipher to the decrypter, and Exit
    ''' closes.
    ''' </summary>
    <Fact>
    Public Sub EncryptionTool_OpensEncryptsSavesAndHandsTheCipherOn()
        Dim plain As String = Path.Combine(Folder, "orders.txt")
        Dim cipher As String = Path.Combine(Folder, "orders.ecf")
        File.WriteAllText(plain, "Orders 2026 Ünïcode ✓")
        MIROVAN.IndigoDQM.AppUI.ShowEncryptionTool()
        Dim encrypter = Application.OpenForms.OfType(Of EncrypterForm)().Single()
        Assert.True(Member(Of MenuStrip)(encrypter, "MainMenu1").Visible)

        AnswerFileDialog(plain)
        Click(encrypter, "OpenToolStripButton")
        AnswerFileDialog(cipher)
        Click(encrypter, "mnuFileEncryptAndSave")
        Assert.Equal("Orders 2026 Ünïcode ✓", DataEncryption.DecryptData(File.ReadAllText(cipher), DataEncryption.DataEncryptionPassword))

        Click(encrypter, "mnuDataSend")
        Assert.Equal("Data Encrypted", NewestMessage()(0))

        Member(Of TextBoxBase)(encrypter, "txtDataContent").Text = ""
        Click(encrypter, "mnuFileRecent")
        Dim recent = Application.OpenForms.OfType(Of RecentFilesForm)().Single()
        recent.RecentListView.Items(0).Selected = True
        Member(Of Button)(recent, "btnOK").PerformClick()
        Assert.Equal("Orders 2026 Ünïcode ✓", Member(Of TextBoxBase)(encrypter, "txtDataContent").Text.TrimEnd())

        Click(encrypter, "DecryptDataToolStripMenuItem")
        Dim decrypter = Application.OpenForms.OfType(Of DecrypterForm)().Single()
        Click(decrypter, "DataDecryptToolStripMenu")
        Assert.Equal("Orders 2026 Ünïcode ✓", decrypter.DataDecrypted)

        Click(encrypter, "mnuFileExit")
        Assert.True(encrypter.IsDisposed)
    End Sub

    ''' <summary>
    ''' Encryption tool keys: Ctrl+Shift+D is Data > Open + Decrypt File (the file is decrypted to
    ''' the saved name), Ctrl+D is Tools > Open + Decrypt Data (the decrypter opens).
    ''' </summary>
    <Fact>
    Public Sub EncryptionTool_EachDecryptItemAnswersItsOwnKeys()
        Dim cipher As String = Path.Combine(Folder, "stock.ecf")
        Dim target As String = Path.Combine(Folder, "stock.txt")
        File.WriteAllBytes(cipher, DataEncryption.EncryptData(Text.Encoding.UTF8.GetBytes("Stock 12 pens"), DataEncryption.DataEncryptionPassword))
        MIROVAN.IndigoDQM.AppUI.ShowEncryptionTool()
        Dim encrypter = Application.OpenForms.OfType(Of EncrypterForm)().Single()
        Dim press = Sub(keys As Keys) GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(encrypter, New Object() {Message.Create(encrypter.Handle, &H100, IntPtr.Zero, IntPtr.Zero), keys})

        AnswerFileDialog(cipher)
        AnswerFileDialog(target)
        press(Keys.Control Or Keys.Shift Or Keys.D)
        Assert.Equal("Stock 12 pens", File.ReadAllText(target))

        press(Keys.Control Or Keys.D)
        Assert.Single(Application.OpenForms.OfType(Of DecrypterForm)())
    End Sub

    ''' <summary>
    ''' Decryption tool: the Edit and context items act on the shown text; a text that is no cipher
    ''' is not decrypted and Decrypt And Save asks for no file, a cipher is saved decrypted; OK closes
    ''' with its answer.
    ''' </summary>
    <Fact>
    Public Sub DecryptionTool_EditsTheTextAndSavesOnlyWhatDecrypts()
        Dim target As String = Path.Combine(Folder, "stock.txt")
        MIROVAN.IndigoDQM.AppUI.ShowDecryptionTool()
        Dim decrypter = Application.OpenForms.OfType(Of DecrypterForm)().Single()
        Dim box = Member(Of TextBoxBase)(decrypter, "txtDataEncrypted")

        box.Text = "not base64 !!"
        Click(decrypter, "mnuEditSelectAll")
        Click(decrypter, "TextCutContextMenuItem")
        Assert.Equal("", box.Text)
        Click(decrypter, "mnuEditPaste")
        Assert.Equal("not base64 !!", box.Text.TrimEnd())
        Click(decrypter, "TextSelectContextMenuItem")
        Click(decrypter, "mnuEditDelete")
        Assert.Equal("", box.Text.TrimEnd())

        AnswerFileDialog(target)
        box.Text = "not base64 !!"
        Click(decrypter, "mnuFileDecryptAndSave")
        Assert.True(decrypter.EncryptionError)
        Assert.False(File.Exists(target))
        box.Text = DataEncryption.EncryptData("Stock 12", DataEncryption.DataEncryptionPassword)
        Click(decrypter, "mnuFileDecryptAndSave")
        Assert.Equal("Stock 12", File.ReadAllText(target).TrimEnd())

        Member(Of Button)(decrypter, "btnOK").PerformClick()
        Assert.Equal(DialogResult.OK, decrypter.DialogResult)
        Assert.True(decrypter.IsDisposed)
    End Sub

End Class
