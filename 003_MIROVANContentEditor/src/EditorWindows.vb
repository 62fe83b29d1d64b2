''' <summary>
''' The editor windows that IndigoDRD's report manager and IndigoDQM's windows open: the rich text
''' editor (also for plain text) and the HTML editor, each a window with open and save of a file.
''' </summary>
Public Class EditorWindows

    ''' <summary>
    ''' Shows/Activates the rich text editor
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub ShowRTFEditor(Optional ByVal LoadFile As String = "", Optional ByVal OpenFile As String = "")
        ' A window hosting the rich text editor, with open and save of a file: LoadFile fills it with a
        ' file's content (saved under a name asked for), OpenFile opens a file that Save writes back to.
        Dim editorForm As Form = Application.OpenForms("RTFEditorForm")
        If editorForm IsNot Nothing AndAlso LoadFile = "" AndAlso OpenFile = "" Then
            editorForm.Activate()
            Return
        End If
        editorForm = New Form With {.Name = "RTFEditorForm", .Text = "RTF Editor", .Size = New Drawing.Size(800, 600)}
        Dim editor As New MIROVAN.EnhControls.RichTextEditor With {.Name = "Editor", .Dock = DockStyle.Fill}
        editor.AbstractRichTextBox = editor
        Dim readFile As Action(Of String) = Sub(path As String)
                                              If IO.Path.GetExtension(path).ToLower() = ".rtf" Then editor.LoadFile(path) Else editor.LoadFile(path, RichTextBoxStreamType.PlainText)
                                              editor.IsDirty = False
                                            End Sub
        Dim writeFile As Action(Of String) = Sub(path As String)
                                               MIROVAN.EnhControls.TextReport.SaveTextFile(editor, path)
                                               editor.IsDirty = False
                                             End Sub
        AddFileMenu(editorForm, editor, "Rich Text Files (*.rtf)|*.rtf|Text Files (*.txt)|*.txt|All Files (*.*)|*.*", readFile, writeFile, OpenFile)
        If LoadFile <> "" Then readFile(LoadFile)
        If OpenFile <> "" Then readFile(OpenFile)
        editorForm.Show()
    End Sub


    ''' <summary>
    ''' Shows/Activates the html editor
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub ShowHTMLEditor()
        ' A window hosting the HTML editor, with open and save of a file. The editor is a WebBrowser:
        ' under Mono no browser engine backs it, so its document stays empty there.
        Dim editorForm As Form = Application.OpenForms("HTMLEditorForm")
        If editorForm IsNot Nothing Then
            editorForm.Activate()
            Return
        End If
        editorForm = New Form With {.Name = "HTMLEditorForm", .Text = "HTML Editor", .Size = New Drawing.Size(800, 600)}
        Dim editor As New HTMLEditorBase With {.Name = "Editor", .Dock = DockStyle.Fill}
        Dim fileMenu As ToolStripMenuItem = AddFileMenu(editorForm, editor, "HTML Files (*.htm;*.html)|*.htm;*.html|All Files (*.*)|*.*",
                                                        Sub(path) editor.DocumentText = IO.File.ReadAllText(path),
                                                        Sub(path) IO.File.WriteAllText(path, editor.DocumentText), "")
        ' Without a browser engine there is no document to save, so saving can't empty a file.
        AddHandler fileMenu.DropDownOpening, Sub()
                                               fileMenu.DropDownItems("FileSaveMenu").Enabled = editor.Document IsNot Nothing
                                               fileMenu.DropDownItems("FileSaveAsMenu").Enabled = editor.Document IsNot Nothing
                                             End Sub
        editorForm.Show()
    End Sub

    ''' <summary>
    ''' Puts the editor and a File menu (Open, Save As, Save, Close) on the editor window. Open reads a
    ''' file, Save As writes one and Save writes the open file again (or asks, as Save As, when none
    ''' is open: fileName, else ""); the window's title names the file.
    ''' </summary>
    Private Shared Function AddFileMenu(ByVal editorForm As Form, ByVal editor As Control, ByVal fileFilter As String, ByVal readFile As Action(Of String), ByVal writeFile As Action(Of String), ByVal fileName As String) As ToolStripMenuItem
        Dim title As String = editorForm.Text
        If fileName <> "" Then editorForm.Text = title & " - " & IO.Path.GetFileName(fileName)
        Dim saveAs As Action(Of String) = Sub(path As String)
                                            writeFile(path)
                                            fileName = path
                                            editorForm.Text = title & " - " & IO.Path.GetFileName(path)
                                          End Sub
        Dim fileMenu As New ToolStripMenuItem("&File") With {.Name = "FileMenu"}
        fileMenu.DropDownItems.Add(New ToolStripMenuItem("&Open...", Nothing, Sub()
                                                                                Using dialog As New OpenFileDialog With {.Filter = fileFilter}
                                                                                  If dialog.ShowDialog(editorForm) <> DialogResult.OK Then Return
                                                                                  readFile(dialog.FileName)
                                                                                  fileName = dialog.FileName
                                                                                  editorForm.Text = title & " - " & IO.Path.GetFileName(fileName)
                                                                                End Using
                                                                              End Sub, Keys.Control Or Keys.O) With {.Name = "FileOpenMenu"})
        fileMenu.DropDownItems.Add(New ToolStripMenuItem("Save &As...", Nothing, Sub()
                                                                                   Using dialog As New SaveFileDialog With {.Filter = fileFilter}
                                                                                     If dialog.ShowDialog(editorForm) = DialogResult.OK Then saveAs(dialog.FileName)
                                                                                   End Using
                                                                                 End Sub) With {.Name = "FileSaveAsMenu"})
        fileMenu.DropDownItems.Add(New ToolStripMenuItem("&Save", Nothing, Sub()
                                                                             If fileName = "" Then fileMenu.DropDownItems("FileSaveAsMenu").PerformClick() Else saveAs(fileName)
                                                                           End Sub, Keys.Control Or Keys.S) With {.Name = "FileSaveMenu"})
        fileMenu.DropDownItems.Add(New ToolStripMenuItem("&Close", Nothing, Sub() editorForm.Close()) With {.Name = "FileCloseMenu"})
        Dim menu As New MenuStrip With {.Name = "MainMenu"}
        menu.Items.Add(fileMenu)
        editorForm.Controls.Add(editor)
        editorForm.Controls.Add(menu)
        editorForm.MainMenuStrip = menu
        Return fileMenu
    End Function

End Class
