' Converter named on ReportConstantFile; it accepts conversion from and to any type and leaves the
' actual work to ReportBasePropertiesConverter.
Imports System
Imports System.Globalization
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

''' <summary>
''' Expandable object converter for items such as ReportConstantFile.
''' </summary>
Public Class ReportConstantFilePropertiesConverter
    Inherits ReportBasePropertiesConverter

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Procedures "

    ''' <summary>
    ''' Answers True for every source type, so the grid will attempt ConvertFrom on any input;
    ''' whether it succeeds is decided by the base ConvertFrom.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' True for any destination type as well; ConvertTo then hands the request to the base.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Both conversions are passed unchanged to the base converter, with the same context and
    ''' culture.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal Value As Object) As Object
        Return MyBase.ConvertFrom(context, culture, Value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal Value As Object, ByVal destinationType As System.Type) As Object

        Return MyBase.ConvertTo(context, culture, Value, destinationType)

    End Function

#End Region

End Class

End Namespace
