' UI type editor that edits a string property in a drop-down, multi-line TextBox of 250 by 150
' pixels. EditValue fetches the IWindowsFormsEditorService from the provider and takes a length
' limit from a MaxLengthAttribute on the edited property when one is present. It then shows the
' TextBox through DropDownControl and returns the box's text once the drop-down closes.
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Public Class MultiLineTextEditor
    Inherits UITypeEditor

    Private m_editorService As IWindowsFormsEditorService
    Private m_MaxLength As Int32 = 0

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal MaxLength As Int32)
        MyBase.New()
        m_MaxLength = MaxLength
    End Sub

    Public Overloads Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' DropDown style tells the host to offer a drop-down arrow rather than a modal dialog for
        ' this editor.
        Return UITypeEditorEditStyle.DropDown
    End Function


    Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        'Get a reference to the editor service
        Me.m_editorService = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), IWindowsFormsEditorService)

        ' An attribute on the property overrides the limit given to the constructor; without one
        ' the earlier field value stays.
        Dim attribute As MaxLengthAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(MaxLengthAttribute)), MaxLengthAttribute)
        If attribute IsNot Nothing Then
            m_MaxLength = attribute.MaxLength
        End If

        Using txt As New System.Windows.Forms.TextBox()
            With txt
                .MaxLength = m_MaxLength
                .Multiline = True
                .ScrollBars = ScrollBars.Both
                .Width = 250
                .Height = 150
                .BorderStyle = BorderStyle.None
                .AcceptsReturn = True
                ' TryCast yields Nothing for a value that is not a String, so the box then starts
                ' empty.
                .Text = TryCast(value, String)
            End With

            'Show the TextBox in the drop-down area
            Me.m_editorService.DropDownControl(txt)

            'Return the edited text
            Return txt.Text
        End Using
    End Function

End Class
