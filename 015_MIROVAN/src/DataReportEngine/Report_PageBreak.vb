' Holds a page-break choice for PDF output and turns it into text with ToOutput, which emits the
' enum member name. The class is tied to a property-grid type converter and a UI type editor. Both
' of those pass every call straight to their base classes, so they add no conversion or editing
' logic of their own.
Imports System.Xml.Serialization
Imports MIROVAN.DataReportEngine.ReportEngine.Components
Imports System.ComponentModel


Namespace DataReportEngine
<Serializable()> _
<XmlRoot("ReportPageBreak")> _
<XmlType(TypeName:="ReportPageBreak")> _
<TypeConverterAttribute(GetType(ReportPageBreakPropertiesConverter)), Editor(GetType(ReportPageBreakEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class ReportPageBreak
    Inherits ReportItemRuleBase
    ''' <summary>
    ''' ToOutput emits member names as written, so renaming or recasing a member changes the output
    ''' text. The names match the CSS page-break-after keywords.
    ''' </summary>
    Public Enum PageBreakAfterProperties
        auto
        always
        avoid
        left
        right
        initial
        inherit
    End Enum
#Region "Class Property Declarations"
    ''' <summary>
    ''' An unassigned field holds 0, which is auto, the first member.
    ''' </summary>
    Private mvarPageBreakAfter As PageBreakAfterProperties
#End Region

    <Category("Page Break"), Description("The Page Break option for PDF Outputs."), DisplayName("Break Option")> _
    Public Property PageBreakAfter() As PageBreakAfterProperties
        Get
            Return Me.mvarPageBreakAfter
        End Get
        Set(ByVal value As PageBreakAfterProperties)
            Me.mvarPageBreakAfter = value
        End Set
    End Property
    ''' <summary>
    ''' Enum.GetName returns the member name, so always gives "always". A cast integer that matches
    ''' no member gives Nothing.
    ''' </summary>
    Public Function ToOutput() As String
        Return [Enum].GetName(GetType(PageBreakAfterProperties), Me.mvarPageBreakAfter)
    End Function

End Class
''' <summary>
''' CanConvertFrom and CanConvertTo answer True for every type. The actual conversion is left to
''' ReportBasePropertiesConverter, so its rules decide what succeeds.
''' </summary>
Public Class ReportPageBreakPropertiesConverter
    Inherits ReportBasePropertiesConverter

    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return True
    End Function
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
''' <summary>
''' Both overrides defer to UITypeEditor. The base GetEditStyle returns None, so no editor button
''' appears, and the base EditValue returns the value unchanged.
''' </summary>
Public Class ReportPageBreakEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

        Return MyBase.GetEditStyle(context)
    End Function
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Return MyBase.EditValue(context, provider, value)
    End Function
End Class
End Namespace
