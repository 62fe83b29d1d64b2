' Holds the settings of one regular-expression step as auto-properties for a PropertyGrid to edit:
' pattern, replacement, delimiter, options, chosen function, count and start position. The
' attributes put every setting under the "RegEx" category and pick special editors for Pattern and
' Options. RegularExpressionPropertiesConverter, named on the class, derives from
' ExpandableObjectConverter, so the grid shows an instance as a node that expands into these
' properties.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports MIROVAN.DataReportEngine

Namespace DataReportEngine
  ''' <summary>
  ''' Serializable marks instances for .NET serialization. Every property is a String, an Integer or
  ''' an enum.
  ''' </summary>
  <Serializable()> _
  <TypeConverter(GetType(RegularExpressionPropertiesConverter))> _
  Public Class RegularExpression

#Region " Created Class 15/07/2013 18:01 "


    <Category("RegEx"), DisplayName("Pattern"), _
    Description("The Regular Expression Pattern to Match."), TypeConverter(GetType(RegularExpressionsList))> _
    Public Property Pattern() As String

    <Category("RegEx"), DisplayName("Replacement"), _
    Description("The Regular Expression Replacement String.")> _
    Public Property Replacement() As String

    <Category("RegEx"), DisplayName("Delimiter"), _
    Description("The Delimiter for Regular Expression Matches.")> _
    Public Property Delimiter As String

    ''' <summary>
    ''' RefreshProperties.All makes the grid re-read every property after Options changes.
    ''' RegexOptions is a flag enum, so values combine, e.g. IgnoreCase Or Multiline.
    ''' </summary>
    <Category("RegEx"), DisplayName("Options"), _
      RefreshProperties(RefreshProperties.All), _
          Description("The Regular Expression Options."), Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property Options As RegexOptions


    <Category("RegEx"), DisplayName("Function"), _
    Description("The Regular Expression Function.")> _
    Public Property [Function] As RegularExpressionFunctions
    ''' <summary>
    ''' None has the value 0, so it is the Function of a new instance.
    ''' </summary>
    Enum RegularExpressionFunctions
      None
      Replace
      IsMatch
      Matches
      Split
    End Enum


    <Category("RegEx"), DisplayName("Count"), _
    Description("The Regular Expression Maximum number of times the Replacement can occur.")> _
    Public Property Count As Integer


    <Category("RegEx"), DisplayName("Start At"), _
        Description("The Regular Expression character position in the Input String where the Search begins.")> _
    Public Property StartAt As Integer




    Public Function Evaluate(ByVal e As String) As String

    End Function
    Public Overrides Function ToString() As String

    End Function
#End Region

  End Class

  ''' <summary>
  ''' CanConvertFrom defers to the base converter, and CanConvertTo answers True for any destination
  ''' type.
  ''' </summary>
  Public Class RegularExpressionPropertiesConverter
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
      If TypeOf value Is RegularExpression Then
        Dim ee As RegularExpression = CType(value, RegularExpression)
      End If
      Return Nothing
    End Function

  End Class


  End Namespace
