#Region " Imports "

Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization

#End Region

Namespace UtilityLibrary

    ''' <summary>
    ''' TextCleaner Class.
    ''' </summary>
    <Serializable(), _
    XmlRoot("TextCleaner"), _
    XmlType("TextCleaner")> _
    Public Class TextCleaner
        Inherits EngineClassBase

#Region " Constructors "

        ''' <summary>
        ''' Initializes a new instance of the <see cref="TextCleaner"/> class.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Sets or returns the Name of the Text Cleaner.
        ''' </summary>
        ''' <value> The Name. </value>
        ''' <returns> The Name. </returns>
        <DisplayName("Name"), _
         Category("Text Cleaner"), _
         Description("The Name of the Text Cleaner.")> _
        Public Property Name As String

        ''' <summary>
        ''' Sets or returns whether the Text Cleaner is enabled or disabled.
        ''' </summary>
        ''' <value> 
        ''' <b>True</b> if Enabled, 
        ''' <b>False</b> if Disabled. 
        ''' </value>
        ''' <returns>
        ''' <b>True</b> if Enabled, 
        ''' <b>False</b> if Disabled. 
        ''' </returns>
        <DisplayName("Enabled"), _
         Category("Text Cleaner"), _
         Description("Enables or Disables the Text Cleaner.")> _
        Public Property Enabled As Boolean

        ''' <summary>
        ''' Sets or returns the String Function for the Text String.
        ''' </summary>
        ''' <value> The String Properties. </value>
        ''' <returns> The String Properties. </returns>
        <DisplayName("String"), _
        Category("Text Cleaner"), _
         Description("The Data Formatting String Function for the Text String.")> _
        Public Property TextString As TextString

        ''' <summary>
        ''' Sets or returns the Regular Expression for the Text Data.
        ''' </summary>
        ''' <value> The Regular Expression. </value>
        ''' <returns> The Regular Expression. </returns>
        <DisplayName("Reg Ex"), _
         Category("Text Cleaner"), _
         Description("The Regular Expression for the Text Data.")> _
        Public Property RegEx As RegularExpression

        ''' <summary>
        ''' Sets or returns a String Conversion Member.
        ''' Converts a string into versions of such string.
        ''' </summary>
        ''' <value> One of the VbStrConv members. </value>
        ''' <returns> One of the VbStrConv members. </returns>
        <DisplayName("Conversion"), _
        Category("Text Cleaner"), _
         Description("The Text String Conversion Function.")> _
        Public Property Conversion As VbStrConv

        ''' <summary>
        ''' Sets or returns the Text Format Strings delimited by a | separator.
        ''' </summary>
        ''' <value> The Format Strings. </value>
        ''' <returns> The Format Strings. </returns>
        <DisplayName("Format String"), _
         Category("Text Cleaner"), _
         ListAttribute("None|General Date|Short Date|Long Date|Medium Date|Long Time|Medium Time|Short Time|Yes/No|True/False|On/Off|Scientific|Percent|Currency|General Number|Fixed|Standard|Hexadecimal|Octal", "|"), _
         Description("The Text Format Strings delimited by a | separator."), _
         Height(200), _
         RefreshProperties(RefreshProperties.All), _
         Editor(GetType(StringEnumUIEditor), GetType(UITypeEditor))> _
        Public Property FormatString As String

        ''' <summary>
        ''' Sets or returns the Prefix for the Text Cleaner.
        ''' </summary>
        ''' <value> The Prefix. </value>
        ''' <returns> The Prefix. </returns>
        <DisplayName("Prefix"), _
         Category("Text Cleaner"), _
         Description("The Prefix for the Text Cleaner."), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Prefix As String

        ''' <summary>
        ''' Sets or returns the Suffix for the Text Cleaner.
        ''' </summary>
        ''' <value> The Suffix. </value>
        ''' <returns> The Suffix. </returns>
        <DisplayName("Suffix"), _
         Category("Text Cleaner"), _
         Description("The Suffix for the Text Cleaner."), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Suffix As String

        ''' <summary>
        ''' Sets or returns the Truncate Length of the Text String.
        ''' </summary>
        ''' <value> If Nonzero the Text String is TRUNCATED to the spectfied length. </value>
        ''' <returns> If Nonzero the Text String is TRUNCATED to the spectfied length. </returns>
        <DisplayName("Truncate Length"), _
         Category("Text Cleaner"), _
         Description("Truncates the Text to the specified Length.")> _
        Public Property TruncateLength As Integer

        ''' <summary>
        ''' Sets or returns whether the Text Cleaner 
        ''' will remove the WhiteSpaces from the Text String.
        ''' </summary>
        ''' <value> Whether to remove whitespaces. </value>
        ''' <returns> Whether to remove whitespaces. </returns>
        <DisplayName("Remove Whitespaces"), _
         Category("Text Cleaner"), _
         Description("Removes Whitespaces from the Text String.")> _
        Public Property RemoveWhitespaces As Boolean

        ''' <summary>
        ''' Sets or returns the NewLine Terminator 
        ''' for the Text String.
        ''' </summary>
        ''' <value> The NewLine Terminator. </value>
        ''' <returns> The NewLine Terminator. </returns>
        <DisplayName("New Line Terminator"), _
         Category("Text Cleaner"), _
         Description("The New Line Terminator for the Text String.")> _
        Public Property NewLineTerminator As String

        ''' <summary>
        ''' Sets or returnswhether to Enable or Disable 
        ''' Ignore errors when Cleaning the Text String.
        ''' </summary>
        ''' <value>
        ''' <b>True</b> if Enabled, 
        ''' <b>False</b> if Disabled. 
        ''' </value>
        ''' <returns>
        ''' <b>True</b> if Enabled, 
        ''' <b>False</b> if Disabled. 
        ''' </returns>
        <DisplayName("Ignore Errors"), _
         Category("Text Cleaner"), _
         Description("Enables or disables the Ignore Errors option when Cleaning the Text String.")> _
        Public Property IgnoreErrors As Boolean

#End Region

#Region " Public Methods "

        ''' <summary>
        ''' Cleans the Text String.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <returns> The Cleaned String. </returns>
        Public Function Clean(ByVal Text As String) As String

            Try

                Return Nothing

            Catch ex As Exception

                Throw New Exception(ex.Message, ex)

            End Try

        End Function

#End Region

    End Class

End Namespace
