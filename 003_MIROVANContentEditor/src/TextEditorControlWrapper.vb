''' <summary>
''' The text editor that the designer and data forms place for their query text, CSV results and
''' message logs. It is the ICSharpCode text editor control itself, so each form's instance holds
''' its own document: its Text is the editor's text and its edit commands act on that document.
''' </summary>
<System.ComponentModel.ToolboxItem(True)>
Public Class TextEditorControlWrapper
    Inherits ICSharpCode.TextEditor.TextEditorControl

End Class
