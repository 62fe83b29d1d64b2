Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace DataReportEngine

''' <summary>
''' The Report Font: name, size and style of the text of a report item. ReportColourFont adds the
''' fore colour to it.
''' </summary>
<Serializable()> <TypeConverter(GetType(ReportFontPropertiesConverter))> <Editor(GetType(ReportFontEditor), GetType(UITypeEditor))>
Public Class ReportFont
Inherits ReportBase

    ''' <summary>
    ''' Property initializers give a new font the system default font's name and size with a regular
    ''' style.
    ''' </summary>
    Sub New()
    End Sub

    <DisplayName("Name"), Category("Report Font"), Description("The Font Name.")>
    <TypeConverter(GetType(MIROVAN.ContentConvertor.FontList))>
    Public Property Name As String = SystemFonts.DefaultFont.Name

    <DisplayName("Size"), Category("Report Font"), Description("The Font Size in points.")>
    Public Property Size As Single = SystemFonts.DefaultFont.Size

    <DisplayName("Style"), Category("Report Font"), Description("The Font Style.")>
    Public Property Style As FontStyle = FontStyle.Regular

    ''' <summary>
    ''' The property grid shows this text on the collapsed font row; for example, name "Serif", size
    ''' 8.25 and Bold give "Serif, 8.25pt, Bold".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("{0}, {1}pt, {2}", Me.Name, Me.Size, Me.Style)
    End Function

End Class

''' <summary>
''' ExpandableObjectConverter lets the grid expand a font into its Name, Size and Style rows.
''' </summary>
Public Class ReportFontPropertiesConverter
    Inherits ExpandableObjectConverter
End Class

''' <summary>
''' Opens the font editor that the program hands in through EventSink.OpenFontEditor.
''' </summary>
Public Class ReportFontEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Modal makes the grid show an ellipsis button that calls EditValue.
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        Dim s As IWindowsFormsEditorService = TryCast(provider?.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        ' TryCast gives the same object as value, or Nothing when value is not a ReportFont.
        Dim p As ReportFont = TryCast(value, ReportFont)
        ' Starting at None means the original value comes back unless the handler sets OK.
        Dim r As DialogResult = DialogResult.None
        EventSink.OnOpenFontEditor(s, p, r)
        ' p is value itself, so OK and cancel differ only when value is not a ReportFont.
        If r = DialogResult.OK Then Return p
        Return value
    End Function

End Class

End Namespace
