' Holds the settings of an index rule item: a Single start value and major increment, plus prefix
' and suffix text edited with ContentEditor. The class attributes wire it to the property grid
' through the converter and editor declared below. The converter reports that it can convert from
' and to every type but leaves the actual conversions to ReportBasePropertiesConverter. The editor
' defers wholly to UITypeEditor.
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine
    ''' <summary>
    ''' These attributes make the property grid use the converter and editor below for any property
    ''' of this type.
    ''' </summary>
    <Serializable()> _
    <TypeConverter(GetType(ReportItemIndexPropertiesConverter))> _
    <Editor(GetType(ReportItemIndexEditor), GetType(UITypeEditor))> _
    Public Class ReportItemIndex
        Inherits ReportItemRuleBase

        Private _start As Single
        Private _majorIncrement As Single
        Private _prefix As String
        Private _suffix As String

        ''' <summary>
        ''' The constructor sets nothing, so a new index starts with Start 0, MajorIncrement 0, and
        ''' Nothing for Prefix and Suffix.
        ''' </summary>
        Public Sub New()
        End Sub

        <Description("The Start Value for the Report Item Index."), Category("Report Index"), DisplayName("Start Value")> _
         Public Property Start As Single
            Get
                Return _start
            End Get
            Set(ByVal value As Single)
                _start = value
            End Set
        End Property

        <Description("The Major Increment Value for the Report Item Index."), Category("Report Index"), DisplayName("Major Increment")> _
        Public Property MajorIncrement As Single
            Get
                Return _majorIncrement
            End Get
            Set(ByVal value As Single)
                _majorIncrement = value
            End Set
        End Property


        <Description("The Prefix for the Report Item Index."), Category("Report Index"), DisplayName("Prefix")> _
        <Editor(GetType(ContentEditor), GetType(UITypeEditor))> _
            Public Property Prefix As String
            Get
                Return _prefix
            End Get
            Set(ByVal value As String)
                _prefix = value
            End Set
        End Property

        <Description("The Suffix for the Report Item Index."), Category("Report Index"), DisplayName("Suffix")> _
            <Editor(GetType(ContentEditor), GetType(UITypeEditor))> _
        Public Property Suffix As String
            Get
                Return _suffix
            End Get
            Set(ByVal value As String)
                _suffix = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the base text, so an index is shown however ReportItemRuleBase names it.
        ''' </summary>
        Public Overrides Function ToString() As String

            Return MyBase.ToString

        End Function

    End Class

    Public Class ReportItemIndexPropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Answering True for every source type makes the grid treat any value as convertible;
        ''' whether ConvertFrom then succeeds is up to the base converter.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean

            Return True

        End Function

        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean

            Return True

        End Function

        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object

            Return MyBase.ConvertFrom(context, culture, value)

        End Function

        ''' <summary>
        ''' Delegates to ReportBasePropertiesConverter, so the text shown for an index is whatever
        ''' that converter produces.
        ''' </summary>
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destType As System.Type) As Object

            Return MyBase.ConvertTo(context, culture, value, destType)

        End Function

    End Class

    Public Class ReportItemIndexEditor
        Inherits UITypeEditor


        ''' <summary>
        ''' The base UITypeEditor returns None, so the grid offers no edit button or drop-down for
        ''' this type.
        ''' </summary>
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return MyBase.GetEditStyle(context)

        End Function


        ''' <summary>
        ''' The base returns the value unchanged, so editing through this editor leaves the index as
        ''' it was.
        ''' </summary>
        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

            Return MyBase.EditValue(context, provider, value)
        End Function

    End Class
End Namespace
