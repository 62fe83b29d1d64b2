Imports System.ComponentModel

''' <summary>
''' A rich text box that keeps what an editor form reads of its document: whether the text changed
''' (IsDirty, which the form clears after a load or save), the document's length and its font.
''' </summary>
Public Class RichTextEditor
    Inherits System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' The box that the editor's commands act on; the designer sets it to the editor itself.
    ''' </summary>
    <Browsable(False)>
    Public Property AbstractRichTextBox() As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Whether files dropped on the editor are embedded in the document.
    ''' </summary>
    <DefaultValue(False)>
    Public Property EmbedFiles() As Boolean

    ''' <summary>
    ''' Set whenever the text changes.
    ''' </summary>
    <DefaultValue(False)>
    Public Property IsDirty() As Boolean

    ''' <summary>
    ''' The length of the document's text, kept as the text changes.
    ''' </summary>
    Public Property DocumentLength() As Long

    ''' <summary>
    ''' The font of the whole document.
    ''' </summary>
    Public Property DocumentFontStyle() As Font
        Get
            Return Me.Font
        End Get
        Set(ByVal value As Font)
            Me.Font = value
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        DocumentLength = Me.TextLength
        IsDirty = True
        MyBase.OnTextChanged(e)
    End Sub

End Class
