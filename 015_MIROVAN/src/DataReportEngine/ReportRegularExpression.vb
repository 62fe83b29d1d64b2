' Holds the settings for one regular-expression operation: pattern, replacement, delimiter,
' options, chosen function, count and start position. Each setting is shown in a PropertyGrid
' under the "RegEx" category. Evaluate takes an input string and returns a string, and the
' Function enum selects None, Replace, IsMatch, Matches or Split. The companion converter derives
' from ExpandableObjectConverter, so the grid shows the object as an expandable node with these
' properties as children. Its ConvertTo supplies the text of the collapsed row.
Imports System.Xml.Serialization
Imports System.Text
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Globalization

Namespace DataReportEngine
<Serializable()> _
<TypeConverter(GetType(ReportRegularExpressionPropertiesConverter))> _
Public Class ReportRegularExpression

    Private pPattern As String
    Private pReplacement As String
    Private pDelimiter As String
    Private pOptions As RegexOptions
    Private pFunction As RegularExpressionFunctions
    Private pCount As Integer
    Private pStartAt As Integer


    ''' <summary>
    ''' A TypeConverter declared on a property takes precedence over any converter on the property's
    ''' type, but only for this property in the grid.
    ''' </summary>
    <Category("RegEx"), DisplayName("Pattern"), Description("The Regular Expression Pattern to Match."), TypeConverter(GetType(RegularExpressionsList))> Public Property Pattern() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    <Category("RegEx"), DisplayName("Replacement"), Description("The Regular Expression Replacement String.")> _
    Public Property Replacement() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    <Category("RegEx"), DisplayName("Delimiter"), Description("The Delimiter for Regular Expression Matches.")> _
    Public Property Delimiter() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' RegexOptions is a flags enum, so values combine bitwise; for example IgnoreCase Or Multiline
    ''' is 1 Or 2 = 3, and the flag editor lets several be ticked at once. RefreshProperties.All
    ''' makes the grid re-query and repaint every property after this one changes.
    ''' </summary>
    <Category("RegEx"), DisplayName("Options"), Description("The Regular Expression Options."), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All)> Public Property Options() As System.Text.RegularExpressions.RegexOptions
        Get

        End Get
        Set(ByVal value As System.Text.RegularExpressions.RegexOptions)

        End Set
    End Property

    <Category("RegEx"), DisplayName("Function"), Description("The Regular Expression Function.")> Public Property [Function]() As RegularExpressionFunctions
        Get

        End Get
        Set(ByVal value As RegularExpressionFunctions)

        End Set
    End Property

    <Category("RegEx"), DisplayName("Count"), Description("The Regular Expression Maximum number of times the Replacement can occur.")> Public Property Count() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' In .NET, Regex methods that take a start position throw ArgumentOutOfRangeException when it
    ''' is below zero or beyond the input length.
    ''' </summary>
    <Category("RegEx"), DisplayName("Start At"), Description("The Regular Expression character position in the Input String where the Search begins.")> Public Property StartAt() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Because the return type is String, every function's result reaches callers as text.
    ''' </summary>
    Public Function Evaluate(ByVal e As String) As String

    End Function

    ''' <summary>
    ''' Overriding ToString changes how the object appears wherever default text conversion is used.
    ''' </summary>
    Public Overrides Function ToString() As String

    End Function

    ''' <summary>
    ''' XmlSerializer writes enum values by member name, so renaming a member makes previously saved
    ''' XML unreadable. The explicit XmlType name keeps this nested enum's XML type name distinct.
    ''' </summary>
    <System.Xml.Serialization.XmlType("ReportRegularExpressionFunctions")> _
    Public Enum RegularExpressionFunctions
        None
        Replace
        IsMatch
        Matches
        Split
    End Enum

End Class

''' <summary>
''' Named by the TypeConverter attribute on ReportRegularExpression.
''' </summary>
Public Class ReportRegularExpressionPropertiesConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Only the source types the base converter converts are reported.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        ' Unlike CanConvertFrom, which defers to the base converter, this accepts every
        ' destination type.
        Return True
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

    End Function

End Class
End Namespace
