Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Globalization
Imports System.Web.UI.Design
Imports System.Xml.Serialization

''' <summary>
''' The Class Converter for the DataManipulator.
''' </summary>
<LicenseProvider(GetType(MIROVAN.DataAssetEngine.DataAssetLicenseProvider))> _
Public Class DataManipulatorPropertiesConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Validates the licence of the type.
    ''' </summary>
    Shared Sub New()
        ' Validation happens once, when the converter type is first touched. A failure leaves the
        ' type permanently unusable in this application domain, so any grid that asks for this
        ' converter fails too.
        LicenseManager.Validate(GetType(DataManipulatorPropertiesConverter))
    End Sub

    ''' <summary>
    ''' Determines whether this converter can convert an object in the given source type to the native type of the converter.
    ''' </summary>
    ''' <param name="context">Context</param>
    ''' <param name="sourceType">Type</param>
    ''' <returns>True if the base converter can convert from the source type.</returns>
    Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As System.Type) As Boolean
        ' Defers to the base converter. ConvertFrom is inherited, so only source types it can
        ' handle are claimed.
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    ''' <summary>
    ''' Determines whether this converter can convert an object to the given destination type.
    ''' </summary>
    ''' <param name="context">Context</param>
    ''' <param name="destinationType">Type</param>
    ''' <returns>True</returns>
    Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As System.Type) As Boolean
        ' Answers True for every destination type, including String, so callers always go on to
        ' call ConvertTo below.
        Return True
    End Function

    ''' <summary>
    ''' Converts the specified value object to the specified type.
    ''' </summary>
    ''' <param name="context">The context for the type descriptor.</param>
    ''' <param name="culture">Optional information about the various country/regional cultures.</param>
    ''' <param name="value">The object to be converted.</param>
    ''' <param name="destinationType">The Type that this conversion must convert.</param>
    ''' <returns>Null.</returns>
    Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As CultureInfo, value As Object, destinationType As Type) As Object

        ' Always Nothing, for every value and destination type. A request for text therefore
        ' yields no string, and the collapsed row shows no summary. Child properties still expand
        ' through the inherited GetProperties.
        Return Nothing
    End Function
End Class
