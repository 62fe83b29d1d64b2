' Wraps NumberFormat with an Enabled flag and connects it to an expandable converter, so the
' property grid shows its sub-properties. Format forwards the text to NumberFormat and does not
' read Enabled, so callers must check the flag themselves before formatting.
Imports MIROVAN.ExprEvalEngine
Imports System.ComponentModel


Namespace DataReportEngine
''' <summary>
''' The TypeConverter attribute is what lets a grid row of this type expand to show Enabled and the
''' inherited format settings.
''' </summary>
<Serializable(), TypeConverterAttribute(GetType(ReportNumberFormatPropertiesConverter))> _
Public Class ReportNumberFormat
    Inherits NumberFormat

#Region "Class Property Declarations"
    Private mvarEnabled As Boolean
#End Region

    ''' <summary>
    ''' Returns whatever NumberFormat.Format produces for the same input.
    ''' </summary>
    Public Overrides Function Format(ByVal value As String) As String
        Return MyBase.Format(value)
    End Function
    <Category("Number Format"), DisplayName("Enabled"), Description("Enables or disables the Report Number Format.")> _
    Public Property Enabled() As Boolean
        Get
            Return Me.mvarEnabled
        End Get
        Set(ByVal value As Boolean)
            Me.mvarEnabled = value
        End Set
    End Property
End Class
''' <summary>
''' ExpandableObjectConverter provides the expandable child rows. This subclass only widens
''' CanConvertTo.
''' </summary>
Public Class ReportNumberFormatPropertiesConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    ''' <summary>
    ''' Reports True for every destination type, but ConvertTo still relies on the base. The base
    ''' handles string conversion and throws NotSupportedException for types it cannot produce.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function



End Class
End Namespace
