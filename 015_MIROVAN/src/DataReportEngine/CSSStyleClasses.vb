' Supplies a fixed drop-down list of CSS style class names for a property editor. Callers first
' assign the shared StyleClass array, and every instance of this converter then offers those names
' as the only allowed values.
Imports System.Web
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.DataReportEngine
Namespace DataReportEngine
    Public Class CSSStyleClasses
        Inherits StringConverter

        Private Shared StyleClassValue() As String
        <XmlIgnore()> _
        Public Shared Property StyleClass() As String()
            Get
                Return StyleClassValue
            End Get
            Set(ByVal Value As String())
                StyleClassValue = Value
            End Set
        End Property
        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection

            ' The array is read from the shared field on each call, so the list always reflects
            ' the latest assignment.
            GetStandardValues = New StandardValuesCollection(CSSStyleClasses.StyleClass())
        End Function
        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
End Namespace
