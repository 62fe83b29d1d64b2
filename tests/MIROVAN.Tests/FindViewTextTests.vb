Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.DataEncryptTool

''' <summary>
''' Find and Replace before any Find Next, Data View's Open of a shorter file with a cell
''' of a later row chosen, and plain text with non-ASCII letters saved whole, as a user does them.
''' </summary>
Public Class FindViewTextTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "findviewtext-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' The query designer's Edit > Replace: Replace, then Replace All, with no Find Next before,
    ''' replace the find box's word; so does a new window's Replace All pressed first.
    ''' </summary>
    <Fact>
    Public Sub FindAndReplace_ReplaceBeforeAnyFindNextTakesTheFindBox()
        Dim designer As New DataQueryDesignerForm
        designer.Show()
        designer.txtCommandText.Text = "SELECT item, qty FROM orders WHERE qty > 2 ORDER BY qty DESC"
        Click(designer, "mnuEditReplace")
        Dim finder As frmFindText = Application.OpenForms.OfType(Of frmFindText)().Last()
        Member(Of ComboBox)(finder, "cboWord").Text = "qty"
        Member(Of TextBox)(finder, "txtReplacewith").Text = "quantity"
        Member(Of Button)(finder, "btnReplace").PerformClick()
        Assert.Equal("SELECT item, quantity FROM orders WHERE qty > 2 ORDER BY qty DESC", designer.txtCommandText.Text)
        Member(Of Button)(finder, "btnReplaceAll").PerformClick()
        Assert.Equal("SELECT item, quantity FROM orders WHERE quantity > 2 ORDER BY quantity DESC", designer.txtCommandText.Text)

        ' A new window's Replace All, pressed first of all, replaces the find box's word too.
        Click(designer, "mnuEditReplace")
        finder = Application.OpenForms.OfType(Of frmFindText)().Last()
        Member(Of ComboBox)(finder, "cboWord").Text = "item"
        Member(Of TextBox)(finder, "txtReplacewith").Text = "product"
        Member(Of Button)(finder, "btnReplaceAll").PerformClick()
        Assert.Equal("SELECT product, quantity FROM orders WHERE quantity > 2 ORDER BY quantity DESC", designer.txtCommandText.Text)
    End Sub

    ''' <summary>
    ''' Data View: with a cell of the third row chosen, File > Open of a file of two rows shows that
    ''' file in the grid and the tree; with its new row chosen, Open of the first shows its three rows.
    ''' </summary>
    <Fact>
    Public Sub DataView_OpenOfAShorterFileShowsIt()
        Dim orders As String = Path.Combine(Folder, "orders.xml")
        Dim stock As String = Path.Combine(Folder, "stock.xml")
        File.WriteAllText(orders, "<orders><order><item>Sprocket</item><qty>6</qty></order><order><item>Bolt</item><qty>2</qty></order><order><item>Nut</item><qty>9</qty></order></orders>")
        File.WriteAllText(stock, "<stock><part><item>Gear</item><qty>12</qty></part><part><item>Spring</item><qty>5</qty></part></stock>")
        Dim view As New DataViewForm
        view.Show()
        AnswerFileDialog(orders)
        Click(view, "OpenToolStripButton")
        Dim grid As DataGridView = Member(Of DataGridView)(view, "DataTableResultsGrid")
        grid.CurrentCell = grid.Rows(2).Cells(1)
        AnswerFileDialog(stock)
        Click(view, "mnuFileOpen")
        grid.Refresh()
        Assert.Equal("Spring", grid.Rows(1).Cells("item").Value)
        Assert.Contains("<item>Gear</item>", view.XmlDataTree.XmlDocument.OuterXml)
        ' The third row is now the new row: choosing it begins one, which the next Open drops.
        grid.CurrentCell = grid.Rows(2).Cells(1)
        AnswerFileDialog(orders)
        Click(view, "mnuFileOpen")
        Assert.Equal({"Sprocket", "Bolt", "Nut"}, grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("item").Value).ToArray())
    End Sub

    ''' <summary>
    ''' The manager's Text Editor: Save As of a .txt writes the text whole in UTF-8, which Open reads
    ''' back; a .rtf stays rich text.
    ''' </summary>
    <Fact>
    Public Sub TextEditor_SaveAsKeepsNonAsciiLetters()
        Dim plain As String = Path.Combine(Folder, "umlaut.txt")
        Dim rich As String = Path.Combine(Folder, "umlaut.rtf")
        Dim words As String = "Bärenhöhle Übermaß" & vbLf & "Grüße"
        Using manager As New MIROVAN.DataReportDesigner.ReportManagementTools()
            manager.Show()
            manager.ToolsItemTextEditor.PerformClick()
            Dim editorForm As Form = Application.OpenForms("RTFEditorForm")
            Dim editor As RichTextBox = DirectCast(editorForm.Controls("Editor"), RichTextBox)
            Dim fileMenu As ToolStripMenuItem = DirectCast(editorForm.MainMenuStrip.Items("FileMenu"), ToolStripMenuItem)
            editor.Text = words
            AnswerFileDialog(plain)
            fileMenu.DropDownItems("FileSaveAsMenu").PerformClick()
            Assert.Equal(words, File.ReadAllText(plain, Text.Encoding.UTF8))
            AnswerFileDialog(rich)
            fileMenu.DropDownItems("FileSaveAsMenu").PerformClick()
            Assert.StartsWith("{\rtf", File.ReadAllText(rich))
            editor.Text = ""
            AnswerFileDialog(plain)
            fileMenu.DropDownItems("FileOpenMenu").PerformClick()
            Assert.Equal(words, editor.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The decrypter's Decrypt And Save As (015 TextReport's Save As) writes the decrypted text whole
    ''' in UTF-8.
    ''' </summary>
    <Fact>
    Public Sub DecryptionTool_DecryptAndSaveAsKeepsNonAsciiLetters()
        Dim target As String = Path.Combine(Folder, "greeting.txt")
        MIROVAN.IndigoDQM.AppUI.ShowDecryptionTool()
        Dim decrypter = Application.OpenForms.OfType(Of DecrypterForm)().Single()
        Member(Of TextBoxBase)(decrypter, "txtDataEncrypted").Text = MIROVAN.UtilityLibrary.DataEncryption.EncryptData("Grüße aus Köln: Äpfel, Öl", MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword)
        AnswerFileDialog(target)
        Click(decrypter, "mnuFileDecryptAndSave")
        Assert.Equal("Grüße aus Köln: Äpfel, Öl", File.ReadAllText(target, Text.Encoding.UTF8))
    End Sub

End Class
