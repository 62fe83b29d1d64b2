Namespace DataReportEngine

    ''' <summary>Represents a Report Base Data Format Class Item Object with a serializable Type of the Report Item Class.</summary>
    <System.Serializable()>
    <System.Xml.Serialization.XmlType(TypeName:="ReportBaseDataFormat")>
    <System.Xml.Serialization.XmlRoot("ReportBaseDataFormat")>
    Public Class ReportBaseDataFormat
        Inherits ReportItem

        ''' <summary>Specifies the Report Data Field Data Types</summary>
        Public Enum FieldDataTypes

            ''' <summary>The Report Data Field Type is a String.</summary>
            Field_String

            ''' <summary>The Report Data Field Type is a Number.</summary>
            Field_Number

            ''' <summary>The Report Data Field Type is an Index Array.</summary>
            Field_Index

            ''' <summary>The Report Data Field Type is a CSV.</summary>
            Field_CSV

        End Enum

        ''' <summary>Specifies the Report Data Field Zero Value Rules.</summary>
        Public Enum ZeroValueRules

            ''' <summary>Output the Report Data Field Value.</summary>
            Output

            ''' <summary>Set the Report Data Field Value to Null or Empty.</summary>
            Null

        End Enum

        ''' <summary>Specifies the Report Data Field Function Locations.</summary>
        <Flags()>
        Public Enum FunctionLocations

            ''' <summary>No Function has been specified.</summary>
            None

            ''' <summary>The Function will be applied before the Report Data Field Formatting has been Applied.</summary>
            Before_Formatting

            ''' <summary>The Function will be applied after the Report Data Field Formatting has been Applied.</summary>
            After_Formatting

        End Enum

        ''' <summary>
        ''' Function is stored as a plain string, not as FieldFunctionsList.Functions. The EnumType
        ''' attribute and StringEnumUIEditor only offer that enum's names in the grid, so any string
        ''' can still be saved.
        ''' </summary>
        Private m_Function As String

        ''' <summary>
        ''' FunctionLocations is a Flags enum with implicit values None = 0, Before_Formatting = 1
        ''' and After_Formatting = 2. Both locations together are stored as 3. FlagEnumUIEditor on
        ''' the property lets the grid tick both. New members must take the next power of two, or
        ''' combined values will overlap.
        ''' </summary>
        Private m_FunctionLocation As FunctionLocations

        ''' <summary>
        ''' VbStrConv is the Microsoft.VisualBasic StrConv setting, and its members are bit flags.
        ''' One value can therefore hold a combination such as Uppercase Or Wide, and the conversion
        ''' must be tested per flag rather than by equality.
        ''' </summary>
        Private m_Conversion As Microsoft.VisualBasic.VbStrConv

        ''' <summary>
        ''' This may hold several format strings separated by |. The List attribute offers the named
        ''' Visual Basic formats, for example "Short Date" or "Percent", split on that same |
        ''' character. A format that itself contains | would therefore be split apart.
        ''' </summary>
        Private m_FormatString As String

        Private m_Rounding As Integer

        Private m_NumberFormat As ReportNumberFormat

        Private m_Currency As String

        Private m_DataString As ReportDataString

        Private m_TruncateLength As Integer

        Private m_ZeroSpecifier As String

        Private m_NullSpecifier As String

        ''' <summary>
        ''' Enum fields start at their zero member, so a new instance has Field_String. Reordering
        ''' FieldDataTypes changes that default. It also changes what stored numeric values mean on
        ''' the binary path, though XmlSerializer writes enum names.
        ''' </summary>
        Private m_DataType As FieldDataTypes

        ''' <summary>
        ''' This starts as Output (0), so a new instance emits zero values rather than nulling them.
        ''' The order of ZeroValueRules decides that default.
        ''' </summary>
        Private m_ZeroValueRule As ZeroValueRules

        Private m_Separator As String

        ''' <summary>
        ''' This starts as False.
        ''' </summary>
        Private m_TabDelimited As Boolean

        Private m_TextQualifier As String

        Private m_Prefix As String

        Private m_Suffix As String

        Private m_RemoveWhitespaces As Boolean

        Private m_RegEx As ReportRegularExpression

        Private m_Cleaners As ReportTextCleaners

        Private m_Functions As ReportDataFormatFunctions


        ''' <summary>Initializes a new instance of the <c>ReportBaseDataFormat</c> class.</summary>
        Public Sub New()

        End Sub

        ''' <summary>The Report Properties Page Editor for the Report Item.</summary>
        ''' <returns>The Report Properties Page Editor for the Report Item.</returns>
        <System.Xml.Serialization.XmlIgnore()>
        <System.ComponentModel.Category("Report Item")>
        <System.ComponentModel.DisplayName("Editor")>
        <System.ComponentModel.Description("The Report Properties Page Editor for the Report Item.")>
        <System.ComponentModel.Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Overloads Property Editor As ReportBaseDataFormat
            Get

                ' Editor carries XmlIgnore, so it is never written to or read from the report XML.
                ' It exists so the property grid has a row whose editor is ReportBaseEditor.
                Return Nothing

            End Get

            Set(ByVal e As ReportBaseDataFormat)

            End Set

        End Property

        ''' <summary>The Report Data Field Formatting Functions.</summary>
        <EnumType(GetType(FieldFunctionsList.Functions))>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Function")>
        <System.ComponentModel.RefreshPropertiesAttribute(System.ComponentModel.RefreshProperties.All)>
        <System.ComponentModel.Editor(GetType(StringEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <Height(300)>
        <System.ComponentModel.Description("The Report Data Field Formatting Functions.")>
        Public Overloads Property [Function] As String
            Get

                ' RefreshProperties.All makes the property grid re-read every property after this
                ' one changes, so rows that depend on the chosen function show current values.
                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>The Location of the Field Function.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Function Location")>
        <System.ComponentModel.RefreshPropertiesAttribute(System.ComponentModel.RefreshProperties.All)>
        <System.ComponentModel.Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <System.ComponentModel.Description("The Location of the Field Function.")>
        Public Property FunctionLocation As FunctionLocations
            Get

                Return Nothing

            End Get

            Set(ByVal e As FunctionLocations)

            End Set

        End Property

        ''' <summary>The Report Data Field String Conversion Function.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Conversion")>
        <System.ComponentModel.Description("The Report Data Field String Conversion Function.")>
        Public Property Conversion As Microsoft.VisualBasic.VbStrConv
            Get

                Return Nothing

            End Get

            Set(ByVal e As Microsoft.VisualBasic.VbStrConv)

            End Set

        End Property

        ''' <summary>The Report Data Field Format Strings delimited by a | separator.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Format String")>
        <System.ComponentModel.RefreshPropertiesAttribute(System.ComponentModel.RefreshProperties.All)>
        <System.ComponentModel.Editor(GetType(StringEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <List("None|General Date|Short Date|Long Date|Medium Date|Long Time|Medium Time|Short Time|Yes/No|True/False|On/Off|Scientific|Percent|Currency|General Number|Fixed|Standard|Hexadecimal|Octal", "|")>
        <Height(200)>
        <System.ComponentModel.Description("The Report Data Field Format Strings delimited by a | separator.")>
        Public Property FormatString As String
            Get

                ' RefreshProperties.All makes the grid re-read every property when the format
                ' string changes.
                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>The Report Data Field Numerical Rounding.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Rounding")>
        <System.ComponentModel.Description("The Report Data Field Numerical Rounding.")>
        Public Property Rounding As Integer
            Get

                Return Nothing

            End Get

            Set(ByVal e As Integer)

            End Set

        End Property

        ''' <summary>The Numerical Format for the Report Data.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Numerical")>
        <System.ComponentModel.Description("The Numerical Format for the Report Data.")>
        Public Property NumberFormat As ReportNumberFormat
            Get

                Return m_NumberFormat

            End Get

            Set(ByVal e As ReportNumberFormat)
                m_NumberFormat = e
            End Set

        End Property

        ''' <summary>The Report Data Field Formatting Currency.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Currency String")>
        <System.ComponentModel.Description("The Report Data Field Formatting Currency.")>
        Public Property Currency As String
            Get

                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>The Data Formatting String Function for the Report Data.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("String")>
        <System.ComponentModel.Description("The Data Formatting String Function for the Report Data.")>
        Public Property DataString As ReportDataString
            Get

                Return Nothing

            End Get

            Set(ByVal e As ReportDataString)

            End Set

        End Property

        ''' <summary>Truncates the Report Text to the specified Length.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Truncate Length")>
        <System.ComponentModel.Description("Truncates the Report Text to the specified Length.")>
        Public Property TruncateLength As Integer
            Get

                Return Nothing

            End Get

            Set(ByVal e As Integer)

            End Set

        End Property

        ''' <summary>The Zero Value Specifier for the Report Data Field. If the Numeric Value for the Report Data Field is Zero it will be replaced by this Value.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Zero Specifier")>
        <System.ComponentModel.Description("The Zero Value Specifier for the Report Data Field. If the Numeric Value for the Report Data Field is Zero it will be replaced by this Value.")>
        Public Property ZeroSpecifier As String
            Get

                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>The Null Specifier for the Report Data Field. If the Value for the Report Data Field is Null or Empty it will be replaced by this Value.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Null Specifier")>
        <System.ComponentModel.Description("The Null Specifier for the Report Data Field. If the Value for the Report Data Field is Null or Empty it will be replaced by this Value.")>
        Public Property NullSpecifier As String
            Get

                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>The Report Data Type to be Formatted.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Data Type")>
        <System.ComponentModel.Description("The Report Data Type to be Formatted.")>
        Public Property DataType As FieldDataTypes
            Get

                Return Nothing

            End Get

            Set(ByVal e As FieldDataTypes)

            End Set

        End Property

        ''' <summary>The Zero Value Rule for the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Zero Value Rule")>
        <System.ComponentModel.Description("The Zero Value Rule for the Report Data Field.")>
        Public Property ZeroValueRule As ZeroValueRules
            Get

                Return Nothing

            End Get

            Set(ByVal e As ZeroValueRules)

            End Set

        End Property

        ''' <summary>The Separator for the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Separator")>
        <System.ComponentModel.Description("The Separator for the Report Data Field.")>
        Public Property Separator As String
            Get

                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>Enables a Tab Delimiter for the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Tab Delimited")>
        <System.ComponentModel.Description("Enables a Tab Delimiter for the Report Data Field.")>
        Public Property TabDelimited As Boolean
            Get

                Return True

            End Get

            Set(ByVal e As Boolean)

            End Set

        End Property

        ''' <summary>The Text Qualifier for the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Text Qualifier")>
        <System.ComponentModel.Description("The Text Qualifier for the Report Data Field.")>
        Public Property TextQualifier As String
            Get

                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>The Prefix for the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Prefix")>
        <System.ComponentModel.Description("The Prefix for the Report Data Field.")>
        <System.ComponentModel.Editor(GetType(ContentEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Prefix As String
            Get

                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>The Suffix for the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Suffix")>
        <System.ComponentModel.Description("The Suffix for the Report Data Field.")>
        <System.ComponentModel.Editor(GetType(ContentEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Suffix As String
            Get

                Return Nothing

            End Get

            Set(ByVal e As String)

            End Set

        End Property

        ''' <summary>Removes Whitespaces from the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Remove Whitespaces")>
        <System.ComponentModel.Description("Removes Whitespaces from the Report Data Field.")>
        Public Property RemoveWhitespaces As Boolean
            Get

                Return True

            End Get

            Set(ByVal e As Boolean)

            End Set

        End Property

        ''' <summary>The Regular Expression for the Report Data Field.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Reg Ex")>
        <System.ComponentModel.Description("The Regular Expression for the Report Data Field.")>
        Public Property RegEx As ReportRegularExpression
            Get

                Return Nothing

            End Get

            Set(ByVal e As ReportRegularExpression)

            End Set

        End Property

        ''' <summary>The Text Cleaners for the Report Data Formatting.</summary>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Cleaners")>
        <System.ComponentModel.Description("The Text Cleaners for the Report Data Formatting.")>
        <Size(700, 650)>
        <Title("Report Text Cleaners")>
        Public Property Cleaners As ReportTextCleaners
            Get

                Return Nothing

            End Get

            Set(ByVal e As ReportTextCleaners)

            End Set

        End Property

        ''' <summary>The Functions for the Report Data Formatting.</summary>
        <Size(700, 650)>
        <Title("Report Data Format Functions")>
        <System.ComponentModel.Category("Data Formatting")>
        <System.ComponentModel.DisplayName("Functions")>
        <System.ComponentModel.Description("The Functions for the Report Data Formatting.")>
        Public Property Functions As ReportDataFormatFunctions
            Get

                Return Nothing

            End Get

            Set(ByVal e As ReportDataFormatFunctions)

            End Set

        End Property

        ''' <summary>Transforms the String to a Formatted String.</summary>
        ''' <param name="e">The String to be Formatted.</param>
        ''' <returns>The Formatted String.</returns>
        Public Overridable Function ToFormatted(ByVal e As String) As String

            If m_NumberFormat IsNot Nothing Then Return m_NumberFormat.Format(e)
            Return e

        End Function

        Private Function FormatValue(ByVal e As String,
                                     ByVal p As String) As String

            Return Nothing

        End Function

        ''' <summary>Applies a Report Data Field Function.</summary>
        ''' <param name="e">The Report Data Field String Value.</param>
        ''' <param name="p">The Field Function to Apply.</param>
        ''' <returns>The Report Data Field String Value with the Function Applied.</returns>
        Public Shared Function ApplyFieldFunction(ByVal e As String,
                                                  ByVal p As String) As String

            Return Nothing

        End Function

    End Class

End Namespace
