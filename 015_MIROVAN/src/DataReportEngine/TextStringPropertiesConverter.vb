Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.ComponentModel

Namespace DataReportEngine

  ''' <summary>
  ''' Property-grid converter that lets a value expand into its properties. CanConvertFrom answers
  ''' as the base converter does; CanConvertTo answers True for any type.
  ''' </summary>
  Public Class TextStringPropertiesConverter
    Inherits ExpandableObjectConverter
    Public Overrides Function CanConvertFrom( _
     ByVal context As ITypeDescriptorContext, _
     ByVal destType As Type) As Boolean
      Return MyBase.CanConvertFrom(context, destType)
    End Function
    Public Overrides Function CanConvertTo( _
     ByVal context As ITypeDescriptorContext, _
     ByVal destType As Type) As Boolean
      Return (True)
    End Function
    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, _
  ByVal culture As System.Globalization.CultureInfo, _
  ByVal value As Object, _
  ByVal destType As System.Type) As Object
      ' Whatever the value or destination type, this returns Nothing.
      If TypeOf value Is TextString Then
        Dim ee As TextString = CType(value, TextString)
      End If
      Return Nothing
    End Function

  End Class


End Namespace
