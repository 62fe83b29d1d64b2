Imports MIROVAN.GenericDataFilter
Imports System.Design
Imports System.Drawing
Imports System.ComponentModel
Namespace DataReportEngine
''' <summary> 
''' The Report Data String.
''' </summary>
''' <remarks></remarks>
<Serializable(), TypeConverter(GetType(ReportDataStringPropertiesConverter))> _
Public Class ReportDataString

    ''' <summary> 
    ''' The String Function(s).
    ''' </summary>
    ''' <remarks></remarks>
    <Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), DisplayName("Function"), Category("String"), Height(200), Description("The String Function.")> _
    Public Property [Function]() As MIROVAN.DataReportEngine.ReportDataString.Functions

#Region "Position"

    ''' <summary> 
    ''' The String Search Position.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Position"), Category("String"), Description("The String Search Position.")> _
    Public Property Position() As MIROVAN.DataReportEngine.ReportDataString.StringPositions

#End Region

#Region "CharMode"

    ''' <summary> 
    ''' The String Char Mode as either a list of Chars or Char Codes separated by a Comma.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Char Mode"), Category("String"), Description("The String Char Mode as either a list of Chars or Char Codes separated by a Comma.")> _
    Public Property CharMode() As MIROVAN.DataReportEngine.ReportDataString.CharModes

#End Region

#Region "Chars"

    ''' <summary> 
    ''' The String Search Characters or Character Codes.
    ''' </summary>
    ''' <remarks></remarks>
    <Editor(GetType(ContentConvertor.MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), DisplayName("Chars"), Category("String"), Description("The String Search Characters or Character Codes.")> _
    Public Property Chars() As String

#End Region

#Region "ReplaceMode"

    ''' <summary> 
    ''' The String Char Replace Mode as either a list of Chars or Char Codes separated by a Comma.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Replace Mode"), Category("String"), Description("The String Char Replace Mode as either a list of Chars or Char Codes separated by a Comma.")> _
    Public Property ReplaceMode() As MIROVAN.DataReportEngine.ReportDataString.CharModes

#End Region

#Region "Replace"

    ''' <summary> 
    ''' The String Replace Characters or Character Codes.
    ''' </summary>
    ''' <remarks></remarks>
    <Editor(GetType(ContentConvertor.MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), DisplayName("Replace"), Category("String"), Description("The String Replace Characters or Character Codes.")> _
    Public Property Replace() As String

#End Region

#Region "Count"

    ''' <summary> 
    ''' The Maximum number of times the Replacement can occur.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Count"), Category("String"), Description("The Maximum number of times the Replacement can occur.")> _
    Public Property Count() As Integer

#End Region

#Region "StartAt"

    ''' <summary> 
    ''' The String character position in the Input String where the Search begins.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Start At"), Category("String"), Description("The String character position in the Input String where the Search begins.")> _
    Public Property StartAt() As Integer

#End Region

#Region "Length"

    ''' <summary> 
    ''' The Length for Trim, Set and Pad Functions.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Length"), Category("String"), Description("The Length for Trim, Set and Pad Functions.")> _
    Public Property Length() As Integer

#End Region

#Region "Compare"

    ''' <summary> 
    ''' The Comparison Method to use when calling Comparison Functions.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Compare"), Category("String"), Description("The Comparison Method to use when calling Comparison Functions.")> _
    Public Property Compare() As CompareMethod

#End Region

#Region "Location"

    ''' <summary> 
    ''' The Location of the String Functions Before and / or After.
    ''' </summary>
    ''' <remarks></remarks>
    <Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), DisplayName("Location"), Category("String"), Description("The Location of the String Functions Before and / or After.")> _
    Public Property Location() As MIROVAN.DataReportEngine.ReportDataString.Locations

#End Region

    ''' <summary> 
    ''' The Report Data String Enumeration of Functions to enumerate over when only input value given.
    ''' </summary>
    ''' <remarks></remarks>
    <Flags(), System.Xml.Serialization.XmlType("ReportDataStringFunctions")> _
    Public Enum Functions As Integer
        ''' <summary>
        ''' Flags enum: each member is its own power of two, so several functions combine with Or.
        ''' For example, Trim Or Replace = 3 and LTrim Or RPad = 16 + 512 = 528. None is 0, which is
        ''' also the value of an unset property. Enum.HasFlag(None) is True for any value, so test
        ''' for None by equality.
        ''' </summary>
        None = 0
        Trim = 1
        Replace = 2
        Left = 4
        LSet = 8
        LTrim = 16
        LPad = 32
        Right = 64
        RSet = 128
        RTrim = 256
        RPad = 512
        ''' <summary>
        ''' Mid holds the highest bit so far. A new member needs the next unused power of two, 2048,
        ''' or combined values would collide with existing ones.
        ''' </summary>
        Mid = 1024
    End Enum

    ''' <summary> 
    ''' The Report Data String Locations the Functions should occur in any order at given location (s).
    ''' </summary>
    ''' <remarks></remarks>
    <Flags()> _
    Public Enum Locations As Integer
        ''' <summary>
        ''' None is 0, the value of an unset property. As flags, Before Or After = 3 selects both
        ''' locations.
        ''' </summary>
        None = 0
        Before = 1
        After = 2
    End Enum

    ''' <summary> 
    ''' The Report Data String Character Position options for Left, Right, Trim, Set, Pad, Remove Prefix and Suffix.
    ''' </summary>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlType("ReportDataStringPositions")> _
    Public Enum StringPositions As Integer
        ''' <summary>
        ''' This is not a Flags enum. Both is 3, which equals Start Or End, but All (4) and Any (5)
        ''' are plain values. Combining members with Or therefore misleads: Start Or All = 5, which
        ''' reads back as Any.
        ''' </summary>
        None = 0
        Start = 1
        [End] = 2
        Both = 3
        All = 4
        Any = 5
    End Enum

    ''' <summary> 
    ''' The Report Data String Character Mode.
    ''' </summary>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlType("ReportDataStringCharModes")> _
    Public Enum CharModes As Integer
        ''' <summary>
        ''' String is 0, so an unset CharMode or ReplaceMode treats Chars and Replace as literal
        ''' characters rather than as comma separated codes.
        ''' </summary>
        [String] = 0
        Codes = 1
    End Enum

    ''' <summary> 
    ''' The String Format Command.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Format(ByVal strInputString As String) As String

    End Function

End Class

''' <summary> 
''' The Report Data String UITypeDescriptor Converter Class.
''' </summary>
''' <remarks></remarks>
Public Class ReportDataStringPropertiesConverter
    Inherits ExpandableObjectConverter
    ''' <summary>
    ''' Defers to the base converter, so the property grid treats the collapsed text as
    ''' editable only when the inherited ConvertFrom can convert it.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        '  We can handle conversions of our type
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    ''' <summary>
    ''' Defers to the base converter, which supports String, so the grid asks ConvertTo for display text.
    ''' </summary>
    Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        ' We can handle conversions of our type
        Return MyBase.CanConvertTo(context, destinationType)
    End Function
    ''' <summary>
    ''' The property grid calls this with destinationType String to get the text for this object's
    ''' collapsed row.
    ''' </summary>
    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

    End Function
End Class
End Namespace
