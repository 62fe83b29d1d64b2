' Describes, as a serializable settings object, how one text value is to be cleaned. Its settings
' are an on/off switch, a string function, a regular expression, a VB string conversion, a format
' string, a prefix and suffix, a truncation length, whitespace removal, a line terminator and an
' error-ignore option. XmlType and XmlRoot fix its XML element name as TextCleaner. Every property
' carries Category, DisplayName and Description so it is grouped and labelled in a PropertyGrid,
' and some also name custom editors. Clean takes the input string and returns the cleaned string.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

Namespace DataReportEngine


    ''' <summary>
    ''' The Text Cleaner Class.
    ''' </summary>
    <Serializable()>
    <XmlType(TypeName:="TextCleaner")>
    <XmlRoot("TextCleaner")>
    Public Class TextCleaner : Inherits EngineClassBase


#Region " Methods "

        ''' <summary>
        ''' Cleans the String with based on the settings of the Text Cleaner Class and returns the new string.
        ''' </summary>
        ''' <param name="sInput">The Input String to Clean or Modify.</param>
        Public Function Clean(ByVal sInput As String) As String

        End Function

#End Region

#Region " Properties "

        <DisplayName("Name")>
        <Category("Text Cleaner")>
        <Description("The Name of the Text Cleaner.")>
        Public Property Name As String

        ''' <summary>
        ''' As a plain Boolean auto-property it starts False, so a new cleaner is disabled until
        ''' this is set.
        ''' </summary>
        <Category("Text Cleaner")>
        <Description("Enables or Disables the Text Cleaner.")>
        <DisplayName("Enabled")> _
        Public Property Enabled As Boolean

        ''' <summary>
        ''' Holds a nested TextString, whose TextStringPropertiesConverter governs how designers
        ''' show it.
        ''' </summary>
        <Description("The Data Formatting String Function for the Text String.")>
        <Category("Text Cleaner")>
        <DisplayName("String")>
        Public Property TextString As TextString

        <Description("The Regular Expression for the Text Data.")>
        <Category("Text Cleaner")>
        <DisplayName("Reg Ex")>
        Public Property RegEx As RegularExpression

        ''' <summary>
        ''' VbStrConv is the Visual Basic StrConv flag set; its default, None, means no conversion.
        ''' </summary>
        <DisplayName("Conversion")>
        <Description("The Text String Conversion Function.")>
        <Category("Text Cleaner")>
        Public Property Conversion As VbStrConv

        ''' <summary>
        ''' The ListAttribute supplies the choices split on "|", and StringEnumUIEditor shows them.
        ''' RefreshProperties.All makes the grid re-read every property after a change.
        ''' </summary>
        <Editor(GetType(StringEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <Category("Text Cleaner")>
        <RefreshProperties(RefreshProperties.All)>
        <ListAttribute("None|General Date|Short Date|Long Date|Medium Date|Long Time|Medium Time|Short Time|Yes/No|True/False|On/Off|Scientific|Percent|Currency|General Number|Fixed|Standard|Hexadecimal|Octal", "|")>
        <DisplayName("Format String")>
        <Description("The Text Format Strings delimited by a | separator.")>
        <Height(200)>
        Public Property FormatString As String

        <Description("The Prefix for the Text Cleaner.")>
        <Category("Text Cleaner")>
        <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <DisplayName("Prefix")>
        Public Property Prefix As String

        <Description("The Suffix for the Text Cleaner.")>
        <Category("Text Cleaner")>
        <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <DisplayName("Suffix")>
        Public Property Suffix As String

        <DisplayName("Truncate Length")>
        <Description("Truncates the Text to the specified Length.")>
        <Category("Text Cleaner")>
        Public Property TruncateLength As Integer

        <DisplayName("Remove Whitespaces")>
        <Description("Removes Whitespaces from the Text String.")>
        <Category("Text Cleaner")>
        Public Property RemoveWhitespaces As Boolean

        <Category("Text Cleaner")>
        <DisplayName("New Line Terminator")>
        <Description("The New Line Terminator for the Text String.")>
        Public Property NewLineTerminator As String

        <Description("Enables or disables the Ignore Errors option when Cleaning the Text String.")>
        <Category("Text Cleaner")>
        <DisplayName("Ignore Errors")>
        Public Property IgnoreErrors As Boolean


#End Region

    End Class
End Namespace
