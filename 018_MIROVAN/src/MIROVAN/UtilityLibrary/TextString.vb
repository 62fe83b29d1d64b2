' Defines settings types for string and regular-expression operations that a property grid can
' edit, a collection of TextCleaner items, and a diff engine that compares two item lists. In the
' diff engine, Compare fills a longest-common-run table and then walks it from the start. Each
' step goes through addDiff, which appends a marked text line to the shared report list. Compare
' then returns a similarity ratio. CompareFiles sets the case mode, wraps both files in TextFile,
' runs Compare and hands back that same report through DiffReport. Every class here checks its
' license in a shared constructor before the type can be used.
Imports System.Char
Imports System.Drawing.Design
Imports System.Globalization
Imports System.Management
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Xml.Serialization

Namespace MIROVAN.UtilityLibrary

''' <summary>
''' Holds the settings for a string function so a property grid can edit them, and its type
''' converter shows it as an expandable node; nothing in the class applies the settings to a string.
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider)), Serializable(), TypeConverter(GetType(TextStringPropertiesConverter))>
Public Class TextString

	''' <summary>
	''' Can hold several Functions flags at once, because the enum is a flag set and its editor
	''' allows combinations.
	''' </summary>
	Dim teFunction As Functions
	Dim teStringPositions As StringPositions
	Dim teCharMode As CharModes
	''' <summary>
	''' tsChars goes with teCharMode and trChars goes with trCharMode; the class only stores these
	''' strings and does not parse them.
	''' </summary>
	Dim tsChars As String
	Dim trCharMode As CharModes
	Dim trChars As String
	''' <summary>
	''' Count, StartAt and Length are stored exactly as given, with no range check, so zero or
	''' negative values are kept.
	''' </summary>
	Dim tiCount As Integer
	Dim tiStartAt As Integer
	Dim tiLength As Integer
	Dim tcCompare As CompareMethod

	''' <summary>
	''' RefreshProperties(All) makes the grid re-read every property after Function changes, and
	''' FlagEnumUIEditor lets several flags be ticked together.
	''' </summary>
	<Category("String"), DisplayName("Function"), Description("The String Function."), RefreshProperties(RefreshProperties.All), Height(200), Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))>
    Public Property [Function]() As TextString.Functions
        Get
            Return Me.teFunction
        End Get
        Set(ByVal value As TextString.Functions)
            Me.teFunction = value
        End Set
    End Property

    <Category("String"), DisplayName("Position"), Description("The String Search Position.")>
    Public Property Position() As TextString.StringPositions
        Get
            Return Me.teStringPositions
        End Get
        Set(ByVal value As TextString.StringPositions)
            Me.teStringPositions = value
        End Set
    End Property

    <Category("String"), DisplayName("Char Mode"), Description("The String Char Mode as either a list of Chars or Char Codes separated by a Comma.")>
    Public Property CharMode() As TextString.CharModes
        Get
            Return Me.teCharMode
        End Get
        Set(ByVal value As TextString.CharModes)
            Me.teCharMode = value
        End Set
    End Property

    <Category("String"), DisplayName("Chars"), Description("The String Search Characters or Character Codes."), Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
    Public Property Chars() As String
        Get
            Return Me.tsChars
        End Get
        Set(ByVal value As String)
            Me.tsChars = value
        End Set
    End Property

    <Category("String"), DisplayName("Replace Mode"), Description("The String Char Replace Mode as either a list of Chars or Char Codes separated by a Comma.")>
    Public Property ReplaceMode() As TextString.CharModes
        Get
            Return Me.trCharMode
        End Get
        Set(ByVal value As TextString.CharModes)
            Me.trCharMode = value
        End Set
    End Property

    <Category("String"), DisplayName("Replace"), Description("The String Replace Characters or Character Codes."), Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
    Public Property Replace() As String
        Get
            Return Me.trChars
        End Get
        Set(ByVal value As String)
            Me.trChars = value
        End Set
    End Property

    <Category("String"), DisplayName("Count"), Description("The Maximum number of times the Replacement can occur.")>
    Public Property Count() As Integer
        Get
            Return Me.tiCount
        End Get
        Set(ByVal value As Integer)
            Me.tiCount = value
        End Set
    End Property

    <Category("String"), DisplayName("Start At"), Description("The String character position in the Input String where the Search begins.")>
    Public Property StartAt() As Integer
        Get
            Return Me.tiStartAt
        End Get
        Set(ByVal value As Integer)
            Me.tiStartAt = value
        End Set
    End Property

    <Category("String"), DisplayName("Length"), Description("The Length for Trim, Set and Pad Functions.")>
    Public Property Length() As Integer
        Get
            Return Me.tiLength
        End Get
        Set(ByVal value As Integer)
            Me.tiLength = value
        End Set
    End Property

    <Category("String"), DisplayName("Compare"), Description("The Comparison Method to use when calling Comparison Functions.")>
    Public Property Compare() As CompareMethod
        Get
            Return Me.tcCompare
        End Get
        Set(ByVal value As CompareMethod)
            Me.tcCompare = value
        End Set
    End Property

    Shared Sub New()
        ' LicenseManager.Validate throws a LicenseException when no valid license is found, so the
        ' first use of the type fails before any instance exists.
        LicenseManager.Validate(GetType(TextString))
    End Sub

    ''' <summary>
    ''' Each value is a distinct power of two so values can be combined; for example, Trim Or
    ''' Replace gives 3, and None (0) means no function is set.
    ''' </summary>
    <Flags()>
    Public Enum Functions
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

    ''' <summary>
    ''' Not a flag set, so a single position is chosen; an unset field holds None, because None is
    ''' the zero value.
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
    ''' String is the zero member, so an unset CharMode or ReplaceMode field reads as String.
    ''' </summary>
    Public Enum CharModes
        [String]
        Codes
    End Enum

End Class

''' <summary>
''' Derives from ExpandableObjectConverter, so the grid can list the sub-properties of a TextString
''' under one node.
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class TextStringPropertiesConverter : Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Only the source types ExpandableObjectConverter converts are reported. It also supplies the
    ''' sub-property list.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        Return Nothing

    End Function

    Shared Sub New()
        LicenseManager.Validate(GetType(TextStringPropertiesConverter))
    End Sub

End Class

''' <summary>
''' Stores the settings for one regular-expression operation (pattern, replacement, delimiter,
''' options, function, count and start position) for editing in a property grid.
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider)), Serializable(), TypeConverter(GetType(RegularExpressionPropertiesConverter))> _
Public Class RegularExpression

    Dim rePattern As String
    Dim reReplacement As String
    Dim reDelimiter As String
    Dim reOptions As RegexOptions
    Dim reFunction As RegularExpressionFunctions
    Dim reCount As Integer
    Dim reStartAt As Integer

    ''' <summary>
    ''' The Pattern value is plain text, and its grid converter comes from RegularExpressionsList.
    ''' </summary>
    <Category("RegEx"), DisplayName("Pattern"), Description("The Regular Expression Pattern to Match."), TypeConverter(GetType(RegularExpressionsList))> _
    Public Property Pattern() As String
        Get
            Return Me.rePattern
        End Get
        Set(ByVal value As String)
            Me.rePattern = value
        End Set
    End Property

    <Category("RegEx"), DisplayName("Replacement"), Description("The Regular Expression Replacement String.")> _
    Public Property Replacement() As String
        Get
            Return Me.reReplacement
        End Get
        Set(ByVal value As String)
            Me.reReplacement = value
        End Set
    End Property

    <Category("RegEx"), DisplayName("Delimiter"), Description("The Delimiter for Regular Expression Matches.")> _
    Public Property Delimiter() As String
        Get
            Return Me.reDelimiter
        End Get
        Set(ByVal value As String)
            Me.reDelimiter = value
        End Set
    End Property

    ''' <summary>
    ''' RegexOptions is a flag enum, so the flag editor can combine values such as IgnoreCase and
    ''' Multiline in one setting.
    ''' </summary>
    <Category("RegEx"), DisplayName("Options"), Description("The Regular Expression Options."), RefreshProperties(RefreshProperties.All), Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
    Public Property Options() As RegexOptions
        Get
            Return Me.reOptions
        End Get
        Set(ByVal value As RegexOptions)
            Me.reOptions = value
        End Set
    End Property

    <Category("RegEx"), DisplayName("Function"), Description("The Regular Expression Function.")> _
    Public Property [Function]() As RegularExpressionFunctions
        Get
            Return Me.reFunction
        End Get
        Set(ByVal value As RegularExpressionFunctions)
            Me.reFunction = value
        End Set
    End Property

    <Category("RegEx"), DisplayName("Count"), Description("The Regular Expression Maximum number of times the Replacement can occur.")> _
    Public Property Count() As Integer
        Get
            Return Me.reCount
        End Get
        Set(ByVal value As Integer)
            Me.reCount = value
        End Set
    End Property

    <Category("RegEx"), DisplayName("Start At"), Description("The Regular Expression character position in the Input String where the Search begins.")> _
    Public Property StartAt() As Integer
        Get
            Return Me.reStartAt
        End Get
        Set(ByVal value As Integer)
            Me.reStartAt = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike TextString.Functions, these values are sequential and not flags, so one function is
    ''' chosen at a time.
    ''' </summary>
    Public Enum RegularExpressionFunctions
        None = 0
        Replace = 1
        IsMatch = 2
        Matches = 3
        [Split] = 4
    End Enum

    Public Function Evaluate(ByVal e As String) As String

        Return Nothing

    End Function

    Public Overrides Function ToString() As String

        Return Nothing

    End Function

    Shared Sub New()
        ' Has the same license gate as the other types: a failed validation stops the type from
        ' initializing.
        LicenseManager.Validate(GetType(RegularExpression))
    End Sub

End Class

<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class RegularExpressionPropertiesConverter : Inherits ExpandableObjectConverter

    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        Return Nothing

    End Function

    Shared Sub New()
        LicenseManager.Validate(GetType(RegularExpressionPropertiesConverter))
    End Sub

End Class

''' <summary>
''' XmlRoot and XmlType make XML serialization use the element name TextCleaners for this collection
''' of TextCleaner items.
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider)), Serializable(), XmlRoot("TextCleaners"), XmlType("TextCleaners")> _
Public Class TextCleaners : Inherits EngineCollectionBase(Of TextCleaner)

    Shared Sub New()
        LicenseManager.Validate(GetType(TextCleaners))
    End Sub

End Class

''' <summary>
''' Compares two IDiffList sequences item by item and builds a text report of kept, deleted and
''' added items.
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class TextDifference

    ''' <summary>
    ''' Set at the start of each Compare call and read by ItemsMatch and addDiff while that call
    ''' runs.
    ''' </summary>
    Dim mTxtL As IDiffList
    Dim mTxtR As IDiffList
    ''' <summary>
    ''' Replaced with a new list on each Compare call, so a report returned earlier is not changed
    ''' by a later comparison.
    ''' </summary>
    Dim mBuff As ArrayList
    Dim mLevel As DiffLevel
    Dim mBP As DiffInternals.DiffStateTable
    ''' <summary>
    ''' Only CompareFiles sets this field, and the value stays in place for later direct Compare
    ''' calls on the same instance.
    ''' </summary>
    Dim mIgnoreCase As Boolean
    Private Function setBP(ByVal iPos As Integer, ByVal iOffset As Integer, ByVal iValue As Integer) As Integer

        Return 0

    End Function

    Private Sub setState(ByVal itemState As DiffState, ByVal iLeft As Integer, ByVal iRight As Integer, ByVal offsetLeft As Integer, ByVal offsetRight As Integer)

    End Sub

    ''' <summary>
    ''' Adds the report lines of a span: items found on both sides ("  "), only on the left ("- ",
    ''' deleted) or only on the right ("+ ", added).
    ''' </summary>
    Private Sub addDiff(ByVal iLeftId As Integer, ByVal iLeftLen As Integer, ByVal iRightId As Integer, ByVal iRightLen As Integer)
        ' A span present on both sides is written once from the left list; under case-insensitive
        ' matching, the left side's casing is what appears.
        If iLeftLen > 0 AndAlso iRightLen > 0 Then
            For i As Integer = 0 To iLeftLen - 1
                mBuff.Add("  " & ItemText(mTxtL.GetByIndex(iLeftId + i)))
            Next
            Return
        End If
        ' When both lengths are positive the method has already returned, so at most one of these
        ' loops writes anything in Compare's one-item calls.
        For i As Integer = 0 To iLeftLen - 1
            mBuff.Add("- " & ItemText(mTxtL.GetByIndex(iLeftId + i)))
        Next
        For i As Integer = 0 To iRightLen - 1
            mBuff.Add("+ " & ItemText(mTxtR.GetByIndex(iRightId + i)))
        Next
    End Sub

    ''' <summary>
    ''' TextLine items report their Line text, and every other item is turned into a string with
    ''' Convert.ToString.
    ''' </summary>
    Private Shared Function ItemText(ByVal item As IComparable) As String
        If TypeOf item Is TextLine Then Return DirectCast(item, TextLine).Line
        Return Convert.ToString(item)
    End Function

    Private Function ItemsMatch(ByVal iLeft As Integer, ByVal iRight As Integer) As Boolean
        Dim left As IComparable = mTxtL.GetByIndex(iLeft)
        Dim right As IComparable = mTxtR.GetByIndex(iRight)
        ' Case-insensitive mode compares the item texts ordinally, ignoring case, and does not
        ' call the items' own CompareTo.
        If mIgnoreCase Then Return String.Equals(ItemText(left), ItemText(right), StringComparison.OrdinalIgnoreCase)
        ' Otherwise items match only when CompareTo returns zero, so the left item's type decides
        ' equality.
        Return left.CompareTo(right) = 0
    End Function

    ''' <summary>
    ''' Compares the lists by their longest common run of items (every level finds the full one),
    ''' fills the report, and returns the share of items that match: 1 for equal lists.
    ''' </summary>
    Public Overloads Function Compare(ByVal textLeft As IDiffList, ByVal textRight As IDiffList, ByVal iLevel As DiffLevel) As Double
        ' All per-call state is replaced here, so each Compare starts with a fresh report.
        mTxtL = textLeft
        mTxtR = textRight
        mLevel = iLevel
        mBuff = New ArrayList()
        Dim n As Integer = textLeft.Count()
        Dim m As Integer = textRight.Count()
        ' Two empty lists count as fully similar, and the report stays empty; if only one list is
        ' empty, the result is 0 and every item is reported as deleted or added.
        If n + m = 0 Then Return 1
        ' common(i, j): the length of the longest common run of items from left i and right j on.
        Dim common(n, m) As Integer
        ' Filled from the end backwards, so each cell can read the cells below it and to its
        ' right. For example, left A,B,C and right A,C give common(0,0) = 2.
        For i As Integer = n - 1 To 0 Step -1
            For j As Integer = m - 1 To 0 Step -1
                ' A match extends the diagonal run by one; otherwise the cell takes the better
                ' result of skipping either the left item or the right item.
                common(i, j) = If(ItemsMatch(i, j), common(i + 1, j + 1) + 1, Math.Max(common(i + 1, j), common(i, j + 1)))
            Next
        Next
        Dim l As Integer = 0
        Dim r As Integer = 0
        ' Walks both lists from the start and emits one report line per step until both lists are
        ' used up.
        While l < n OrElse r < m
            If l < n AndAlso r < m AndAlso ItemsMatch(l, r) Then
                addDiff(l, 1, r, 1)
                l += 1
                r += 1
            ElseIf r >= m OrElse (l < n AndAlso common(l + 1, r) >= common(l, r + 1)) Then
                addDiff(l, 1, r, 0)
                l += 1
            Else
                addDiff(l, 0, r, 1)
                r += 1
            End If
        End While
        ' This is twice the common length divided by the total item count. With A,B,C against A,C
        ' the result is 2*2/5 = 0.8, and the report is "  A", "- B", "  C".
        Return 2 * common(0, 0) / (n + m)
    End Function

    Public Overloads Function Compare(ByVal textLeft As IDiffList, ByVal textRight As IDiffList) As Double

        ' Passes FastImperfect as the level when the caller does not give one.
        Return Compare(textLeft, textRight, DiffLevel.FastImperfect)

    End Function

    ''' <summary>
    ''' Compares two text files line by line (CompareMethod.Text ignores case) and returns the report.
    ''' </summary>
    Public Overloads Function CompareFiles(ByVal pFName1 As String, ByVal pFName2 As String, Optional ByVal iMode As CompareMethod = CompareMethod.Text) As ArrayList

        ' Must be set before Compare runs, because ItemsMatch reads it on every item comparison.
        mIgnoreCase = (iMode = CompareMethod.Text)
        ' The similarity ratio is discarded; only the report is returned to the caller.
        Compare(New TextFile(pFName1), New TextFile(pFName2))
        Return DiffReport()

    End Function

    Private Function cmpFunc(ByVal items As ArrayList, ByVal mode As Integer, ByVal iX1 As Integer, ByVal iY1 As Integer, ByVal iX2 As Integer) As Boolean

        Return True

    End Function

    Public Function DiffReport() As ArrayList

        ' Returns the live report list and not a copy; before any Compare call it is Nothing.
        Return mBuff

    End Function

    Shared Sub New()
        ' Same license gate: if validation fails, the diff engine cannot be used at all.
        LicenseManager.Validate(GetType(TextDifference))
    End Sub

End Class

End Namespace

Namespace DiffInternals

<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Friend Class DiffStateTable

    Private mStates As Object

    Public Sub New(ByVal iSize As Integer)

    End Sub

    Public Function GetDiffState(ByVal iPos As Integer) As MIROVAN.UtilityLibrary.DiffState

        Return Nothing

    End Function

    Shared Sub New()
        ' Validates the license for DiffStateTable when the type is first used, in the same way as
        ' the public types.
        System.ComponentModel.LicenseManager.Validate(GetType(DiffStateTable))
    End Sub

End Class

End Namespace
