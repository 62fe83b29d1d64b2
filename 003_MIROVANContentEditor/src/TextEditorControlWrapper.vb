Imports System.ComponentModel

''' <summary>
''' The text editor (ICSharpCode's TextEditorControl) wrapped as a control of its own, as the data
''' designers and the backup form place it for their command text and message logs: it fills the
''' control, and the control's Text is the editor's text.
''' </summary>
Public Class TextEditorControlWrapper
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly m_Editor As New ICSharpCode.TextEditor.TextEditorControl()

    Public Sub New()
        m_Editor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(m_Editor)
    End Sub

    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return m_Editor.Text
        End Get
        Set(ByVal value As String)
            m_Editor.Text = value
        End Set
    End Property

End Class
