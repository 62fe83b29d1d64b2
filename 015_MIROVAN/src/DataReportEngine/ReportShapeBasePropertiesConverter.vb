' Provides a type converter for report shape properties, built on ReportBasePropertiesConverter.
' Its overrides answer both capability checks with True and both conversions with Nothing. A
' property grid that consults it is told that any source or destination type is supported. Each
' ConvertFrom or ConvertTo call still gives back Nothing, whatever the context, culture or value.
#Region " Imports "

Imports System
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Design.UITypeEditor
Imports MIROVAN.Common

#End Region

Namespace DataReportEngine

#Region " Report Shape Base Properties Converter "

    ''' <summary>
    ''' Every override below ignores its arguments and never calls MyBase, so none of the base
    ''' converter's logic runs.
    ''' </summary>
    Public Class ReportShapeBasePropertiesConverter

        Inherits ReportBasePropertiesConverter

#Region " Constructors "

#End Region


#Region " Methods "

        ''' <summary>
        ''' Returns True for any sourceType, including Nothing, so no source type is ever rejected
        ''' here.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As _
               System.ComponentModel.ITypeDescriptorContext, _
               ByVal sourceType As System.Type) As Boolean

            Return True
        End Function

        ' This method allows the conversion to another type.
        Public Overrides Function CanConvertTo(ByVal context As _
               System.ComponentModel.ITypeDescriptorContext, _
               ByVal destinationType As System.Type) As Boolean

            Return True
        End Function

        ''' <summary>
        ''' Ignores context, culture and value: a string typed into the grid, for example, yields
        ''' Nothing rather than a parsed object.
        ''' </summary>
        Public Overrides Function ConvertFrom(ByVal context As _
               System.ComponentModel.ITypeDescriptorContext, _
               ByVal culture As System.Globalization.CultureInfo, _
               ByVal value As System.Object) As Object

            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing for every destinationType, so a request for String produces Nothing
        ''' instead of display text.
        ''' </summary>
        Public Overrides Function ConvertTo(ByVal context As _
               System.ComponentModel.ITypeDescriptorContext, _
               ByVal culture As System.Globalization.CultureInfo, _
               ByVal value As Object, ByVal destinationType As System.Type) As Object

            Return Nothing
        End Function


#End Region

    End Class

#End Region

End Namespace
