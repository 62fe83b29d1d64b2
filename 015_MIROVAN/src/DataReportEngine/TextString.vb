' Describes one string operation as serializable settings. These cover which functions to apply,
' where to search, the search and replacement characters (given literally or as comma-separated
' codes), how many replacements, where to start, a length for trim, set and pad work, and the
' comparison method. Functions is a flags enum, so several operations can be chosen at once. The
' TypeConverter attribute ties the class to TextStringPropertiesConverter for display in
' designers.
Imports System.CodeDom
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Runtime.Serialization.Formatters.Binary

Namespace DataReportEngine
    <Serializable()> _
    <TypeConverter(GetType(TextStringPropertiesConverter))> _
    Public Class TextString

#Region " Enums "

        ''' <summary>
        ''' Values run from 0 to 5 in declared order, so an unset Position is None.
        ''' </summary>
        Public Enum StringPositions As Integer
            None
            Start
            [End]
            Both
            All
            Any
        End Enum

        ''' <summary>
        ''' String is 0, so it is the default for both CharMode and ReplaceMode.
        ''' </summary>
        Public Enum CharModes As Integer
            [String]
            Codes
        End Enum

        ''' <summary>
        ''' Each member is a distinct power of two, so members combine with Or and are tested with
        ''' And. For example, Trim Or Replace is 3, and 3 And Left is 0.
        ''' </summary>
        <Flags()> _
        Public Enum Functions As Integer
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
            Mid = 1024
        End Enum

#End Region

#Region " Methods "


#End Region

#Region " Properties "

        ''' <summary>
        ''' FlagEnumUIEditor lets several Functions flags be picked together, and
        ''' RefreshProperties.All has the grid re-read all properties after a change.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All)> _
        <Description("The String Function.")> _
        <DisplayName("Function")> _
        <Height(200)> _
        <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("String")> _
        Public Property [Function] As Functions

        <Category("String")> _
        <Description("The String Search Position.")> _
        <DisplayName("Position")> _
        Public Property Position As StringPositions

        <Description("The String Char Mode as either a list of Chars or Char Codes separated by a Comma.")> _
        <DisplayName("Char Mode")> _
        <Category("String")> _
        Public Property CharMode As CharModes

        <Editor(GetType(ContentConvertor.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <DisplayName("Chars")> _
        <Description("The String Search Characters or Character Codes.")> _
        <Category("String")> _
        Public Property Chars As String

        <Description("The String Char Replace Mode as either a list of Chars or Char Codes separated by a Comma.")> _
        <DisplayName("Replace Mode")> _
        <Category("String")> _
        Public Property ReplaceMode As CharModes

        <DisplayName("Replace")> _
        <Editor(GetType(ContentConvertor.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("String")> _
        <Description("The String Replace Characters or Character Codes.")> _
        Public Property Replace As String

        <Category("String")> _
        <DisplayName("Count")> _
        <Description("The Maximum number of times the Replacement can occur.")> _
        Public Property Count As Integer

        <Description("The String character position in the Input String where the Search begins.")> _
        <Category("String")> _
        <DisplayName("Start At")> _
        Public Property StartAt As Integer

        <DisplayName("Length")> _
        <Description("The Length for Trim, Set and Pad Functions.")> _
        <Category("String")> _
        Public Property Length As Integer

        ''' <summary>
        ''' CompareMethod.Binary is 0, so an unset Compare is Binary rather than Text.
        ''' </summary>
        <DisplayName("Compare")> _
        <Category("String")> _
        <Description("The Comparison Method to use when calling Comparison Functions.")> _
        Public Property Compare As CompareMethod

#End Region

    End Class
End Namespace
