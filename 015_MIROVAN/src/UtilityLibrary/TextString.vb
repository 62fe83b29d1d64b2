#Region " Imports "

Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization

#End Region

Namespace UtilityLibrary

    ''' <summary> 
    ''' Text String class. 
    ''' </summary> 
    <Serializable(), _
    TypeConverter(GetType(TextStringPropertiesConverter))> _
    Public Class TextString

#Region " Properties "

        ''' <summary>
        ''' Sets or returns the String Function.
        ''' </summary>
        ''' <value> The String Function. </value>
        ''' <returns> The String Function. </returns>
        <Category("String"), _
         DisplayName("Function"), _
         Description("The String Function."), _
         RefreshProperties(RefreshProperties.All), _
         Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor)), _
         Height(200)> _
        Public Property [Function]() As Functions
            Get
                Return _Function
            End Get
            Set(ByVal value As Functions)
                _Function = value
            End Set
        End Property
        Private _Function As Functions

        ''' <summary>
        ''' Sets or returns the String Search Position.
        ''' </summary>
        ''' <value> The String Search position. </value>
        ''' <returns> The String Search position. </returns>
        <Category("String"), _
         DisplayName("Position"), _
         Description("The String Search Position.")> _
        Public Property Position() As StringPositions
            Get
                Return _Position
            End Get
            Set(ByVal value As StringPositions)
                _Position = value
            End Set
        End Property
        Private _Position As StringPositions

        ''' <summary>
        ''' Sets or returns the String Char Mode as either a list of Chars or Char Codes separated by a Comma.
        ''' </summary>
        ''' <value> The String Char Mode. </value>
        ''' <returns> The String Char Mode. </returns>
        <Category("String"), _
         DisplayName("Char Mode"), _
         Description("The String Char Mode as either a list of Chars or Char Codes separated by a Comma.")> _
        Public Property CharMode() As CharModes
            Get
                Return _CharMode
            End Get
            Set(ByVal value As CharModes)
                _CharMode = value
            End Set
        End Property
        Private _CharMode As CharModes

        ''' <summary>
        ''' Sets or returns the String Search Characters or Character Codes.
        ''' </summary>
        ''' <value> The String Search Characters or Character Codes. </value>
        ''' <returns> The String Search Characters or Character Codes. </returns>
        <Category("String"), _
         DisplayName("Chars"), _
         Description("The String Search Characters or Character Codes."), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Chars() As String
            Get
                Return _Chars
            End Get
            Set(ByVal value As String)
                _Chars = value
            End Set
        End Property
        Private _Chars As String

        ''' <summary>
        ''' Sets or returns the String Text Replace Mode as either a list of Chars or Char Codes separated by a Comma.
        ''' </summary>
        ''' <value> The Text Replace Char Mode. </value>
        ''' <returns> The Text Replace Char Mode. </returns>
        <Category("String"), _
         DisplayName("Replace Mode"), _
         Description("The String Char Replace Mode as either a list of Chars or Char Codes separated by a Comma.")> _
        Public Property ReplaceMode() As CharModes
            Get
                Return _ReplaceMode
            End Get
            Set(ByVal value As CharModes)
                _ReplaceMode = value
            End Set
        End Property
        Private _ReplaceMode As CharModes

        ''' <summary>
        ''' Sets or returns the String Replace Characters or Character Codes.
        ''' </summary>
        ''' <value> The String Search Characters or Character Codes. </value>
        ''' <returns> The String Search Characters or Character Codes. </returns>
        <Category("String"), _
         DisplayName("Replace"), _
         Description("The String Replace Characters or Character Codes."), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Replace() As String
            Get
                Return _Replace
            End Get
            Set(ByVal value As String)
                _Replace = value
            End Set
        End Property
        Private _Replace As String

        ''' <summary>
        ''' Sets or returns the Replace String Count.
        ''' </summary>
        ''' <value> The Count. </value>
        ''' <returns> The Count. </returns>
        <Category("String"), _
         DisplayName("Count"), _
         Description("The Maximum number of times the Replacement can occur.")> _
        Public Property Count() As Integer
            Get
                Return _Count
            End Get
            Set(ByVal value As Integer)
                _Count = value
            End Set
        End Property
        Private _Count As Integer

        ''' <summary>
        ''' Sets or returns the String Start At character position.
        ''' </summary>
        ''' <value> The Start At number. </value>
        ''' <returns> The Start At number. </returns>
        <Category("String"), _
         DisplayName("Start At"), _
         Description("The String character position in the Input String where the Search begins.")> _
        Public Property StartAt() As Integer
            Get
                Return _StartAt
            End Get
            Set(ByVal value As Integer)
                _StartAt = value
            End Set
        End Property
        Private _StartAt As Integer

        ''' <summary>
        ''' Sets or returns the Length for Trim, Set and Pad operations.
        ''' </summary>
        ''' <value> The Length. </value>
        ''' <returns> The Length. </returns>
        <Category("String"), _
         DisplayName("Length"), _
         Description("The Length for Trim, Set and Pad Functions.")> _
        Public Property Length() As Integer
            Get
                Return _Length
            End Get
            Set(ByVal value As Integer)
                _Length = value
            End Set
        End Property
        Private _Length As Integer

        ''' <summary>
        ''' Sets or returns the Compare Method.
        ''' </summary>
        ''' <value> The Compare Method. </value>
        ''' <returns> The Compare Method. </returns>
        <Category("String"), _
         DisplayName("Compare"), _
         Description("The Comparison Method to use when calling Comparison Functions.")> _
        Public Property Compare() As CompareMethod
            Get
                Return _Compare
            End Get
            Set(ByVal value As CompareMethod)
                _Compare = value
            End Set
        End Property
        Private _Compare As CompareMethod

#End Region

#Region " Enumerators "

        ''' <summary>
        ''' The String Position.
        ''' </summary>
        Public Enum StringPositions

            None
            Start
            [End]
            Both
            All
            Any

        End Enum

        ''' <summary>
        ''' The String Functions.
        ''' </summary>
        <Flags()>
        Public Enum Functions
            None = 0
            Trim = 1
            Replace = Trim * 2
            Left = Replace * 2
            LSet = Left * 2
            LTrim = LSet * 2
            LPad = LTrim * 2
            Right = LPad * 2
            RSet = Right * 2
            RTrim = RSet * 2
            RPad = RTrim * 2
            Mid = RPad * 2
        End Enum

        ''' <summary>
        ''' The String Char Mode as either a list of Chars or Char Codes separated by a Comma.
        ''' </summary>
        Public Enum CharModes

            [String]
            Codes

        End Enum

#End Region

    End Class

End Namespace
