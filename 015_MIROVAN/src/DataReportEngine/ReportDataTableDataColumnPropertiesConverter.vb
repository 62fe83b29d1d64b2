Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Globalization
Imports System.Windows.Forms.Design

Namespace DataReportEngine
''' <summary>
''' Summary description for ReportDataTableDataColumnPropertiesConverter. 
''' </summary>
Public Class ReportDataTableDataColumnPropertiesConverter 
    Inherits ExpandableObjectConverter


    Public Sub New()


    End Sub


    ''' <summary>
    ''' Source types are reported as convertible only where the base converter supports them. The property grid asks CanConvertFrom with
    ''' String to decide whether the value cell accepts typed text.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

        Return MyBase.CanConvertFrom(context, sourceType)

    End Function


    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

        Return True

    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, _
        ByVal destinationType As Type) As Object

        Return Nothing

    End Function 'ConvertTo


End Class
End Namespace
