' Holds a fixed table of decimal multiplier prefixes, from deca (10^1) up to a 10^101 entry, as
' SIPrefixInfo records. Scientific cannot be instantiated. Its shared constructor fills the table
' once, before any shared member is first used, and SIPrefixInfoList hands that one list to every
' caller. Each SIPrefixInfo carries the symbol, power, prefix name and short- and long-scale names
' of one entry, and Clone gives callers a separate copy to edit.
Namespace [Function]

#Region "Class Scientific"
<System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class Scientific

        ''' <summary>
        ''' Single shared store behind SIPrefixInfoList. Visual Basic runs this field initializer at
        ''' the start of the shared constructor, which then replaces the list with a fresh one
        ''' before filling it, so only the filled list is ever visible.
        ''' </summary>
        Private Shared _listPrefix As New List(Of SIPrefixInfo)
        ''' <summary>
        ''' Returns the shared list itself, not a copy, so adding, removing or editing entries
        ''' through it changes what every later caller sees; Clone an entry to work on it privately.
        ''' </summary>
        Public Shared ReadOnly Property SIPrefixInfoList() As List(Of SIPrefixInfo)
            Get
                Return _listPrefix
            End Get
        End Property

        ''' <summary>
        ''' The constructor is private and has no body, so Scientific is reached only through its
        ''' shared members.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Runs once per application domain, before the first access to a shared member, so
        ''' SIPrefixInfoList is never seen empty; if it throws, later uses of the type raise
        ''' TypeInitializationException.
        ''' </summary>
        Shared Sub New()
            _listPrefix = New List(Of SIPrefixInfo)
            InitializeListPrefix()
        End Sub

        ''' <summary>
        ''' Intialize list of SIPrefixInfo
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Sub InitializeListPrefix()
            ' Large Unit (positive powers)
            ' ---------------------------------------
            ' Last /////// On: 19 Nov 2014
            ' deca da 10^+1 	deka 
            ' hecto h 10^+2 	hundred
            ' kilo k 10^+3 	thousand
            ' Mega M 10^+6 	million
            ' Giga G 10^+9 	billion, milliard
            ' Tera T 10^+12 trillion, thousand billion, billion
            ' Peta P 10^+15 	quadrillion, thousand trillion, billiard
            ' Exa E 10^+18 	quintillion, trillion
            ' Zetta Z 10^+21 	sextillion, thousand trillion, milliard billion
            ' Yotta Y 10^+24 	septillion, quadrillion
            ' Xona X 10^+27 	octillion, thousand quadrillion
            ' Weka W 10^+30 	nonillion, quintillion
            ' Vunda V 10^+33 	decillion, thousand quintillion
            ' Uda U 10^+36 	undecillion, sextillion
            ' Treda T 10^+39 	duodecillion, thousand sextillion
            ' Sorta S 10^+42 	tredecillion, septillion
            ' Rinta R 10^+45 	quattuordecillion, thousand septillion
            ' Quexa Q 10^+48 	quindecillion, octillion
            ' Pepta P 10^+51 	sexdecillion, thousand octillion
            ' Ocha O 10^+54 	septendecillion, nonillion
            ' Nena N 10^+57 	octodecillion, thousand nonillion
            ' Minga M 10^+60 	novemdecillion, decillion
            ' Luma L 10^+63 	vigintillion, thousand decillion
            ' Laka K 10^+66 	unvigintillion, undecillion
            ' Jaja J 10^+69 	duovigintillion, thousand undecillion
            ' Iluta I 10^+72 	trevigintillion, duodecillion
            ' Huera H 10^+75 	quattuorvigintillion, thousand duodecillion
            ' Gogol G 10^+100 (as 10^+1e2) googol, Vigintillion, centillion
            ' Geopa Y 10^+101 (as 10^+1e3) googolplex, milli-millinillion, decicentillion

            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "da", .Value = 10 ^ +1, .Prefix = "deca", .ShortScaleName = String.Empty, .LongScaleName = String.Empty, .Example = 10 ^ -1I})
            ' Entries are added in ascending order of Value, so list index follows magnitude:
            ' index 0 is deca (10), 1 hecto (100), 2 kilo (1000), and the 29th and last entry, at
            ' index 28, is the 10^101 one.
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "h", .Value = 10 ^ +2, .Prefix = "hecto", .ShortScaleName = "hundred", .LongScaleName = "hundred", .Example = 10 ^ +2I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "k", .Value = 10 ^ +3, .Prefix = "kilo", .ShortScaleName = "thousand", .LongScaleName = "thousand", .Example = 10 ^ +3I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "M", .Value = 10 ^ +6, .Prefix = "Mega", .ShortScaleName = "million", .LongScaleName = "million", .Example = 10 ^ +6I})
            ' The short and long scale names agree up to a million and part from Giga on: 10^9 is
            ' a billion on the short scale and a milliard on the long one, and each long-scale
            ' name then covers a million times more than the same short-scale name.
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "G", .Value = 10 ^ +9, .Prefix = "Giga", .ShortScaleName = "billion", .LongScaleName = "milliard", .Example = 10 ^ -9I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "T", .Value = 10 ^ +12, .Prefix = "Tera", .ShortScaleName = "trillion", .LongScaleName = "thousand billion", .Example = 10 ^ +12I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "P", .Value = 10 ^ +15, .Prefix = "Peta", .ShortScaleName = "quadrillion", .LongScaleName = "thousand trillion", .Example = 10 ^ +15I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "E", .Value = 10 ^ +18, .Prefix = "Exa", .ShortScaleName = "quintillion", .LongScaleName = "trillion", .Example = 10 ^ -18I})
            ' From Zetta on, the exponent carries the Integer suffix I, but in Visual Basic ^
            ' always yields a Double, so Value is still a Double such as 1E+21 and no Integer
            ' overflow can occur.
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "Z", .Value = 10 ^ +21I, .Prefix = "Zetta", .ShortScaleName = "sextillion", .LongScaleName = "thousand trillion", .Example = 10 ^ +21I})
            ' From 10^23 up, the power of ten has no exact Double representation, so Value holds a
            ' rounded figure and exact equality tests against other computed powers may fail.
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "Y", .Value = 10 ^ +24I, .Prefix = "Yotta", .ShortScaleName = "septillion", .LongScaleName = "quadrillion", .Example = 10 ^ +24I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "X", .Value = 10 ^ +27I, .Prefix = "Xona", .ShortScaleName = "octillion", .LongScaleName = "thousand quadrillion", .Example = 10 ^ +27I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "W", .Value = 10 ^ +30I, .Prefix = "Weka", .ShortScaleName = "nonillion", .LongScaleName = "quintillion", .Example = 10 ^ +30I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "V", .Value = 10 ^ +33I, .Prefix = "Vunda", .ShortScaleName = "decillion", .LongScaleName = "thousand quintillion", .Example = 10 ^ +33I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "U", .Value = 10 ^ +36I, .Prefix = "Uda", .ShortScaleName = "undecillion", .LongScaleName = "sextillion", .Example = 10 ^ +36I})
            ' Symbol T appears here a second time after Tera, just as P (Peta, Pepta) and M (Mega,
            ' Minga) do, so Symbol alone does not identify an entry; Value and Prefix differ for
            ' each of the 29 entries.
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "T", .Value = 10 ^ +39I, .Prefix = "Treda", .ShortScaleName = "duodecillion", .LongScaleName = "thousand sextillion", .Example = 10 ^ +39I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "S", .Value = 10 ^ +42I, .Prefix = "Sorta", .ShortScaleName = "tredecillion", .LongScaleName = "	septillion", .Example = 10 ^ +42I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "R", .Value = 10 ^ +45I, .Prefix = "Rinta", .ShortScaleName = "quattuordecillion", .LongScaleName = "thousand septillion", .Example = 10 ^ +45I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "Q", .Value = 10 ^ +48I, .Prefix = "Quexa", .ShortScaleName = "quindecillion", .LongScaleName = "octillion", .Example = 10 ^ +48I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "P", .Value = 10 ^ +51I, .Prefix = "Pepta", .ShortScaleName = "sexdecillion", .LongScaleName = "thousand octillion", .Example = 10 ^ +51I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "O", .Value = 10 ^ +54I, .Prefix = "Ocha", .ShortScaleName = "septendecillion", .LongScaleName = "nonillion", .Example = 10 ^ +54I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "N", .Value = 10 ^ +57I, .Prefix = "Nena", .ShortScaleName = "octodecillion", .LongScaleName = "thousand nonillion", .Example = 10 ^ +57I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "M", .Value = 10 ^ +60I, .Prefix = "Minga", .ShortScaleName = "novemdecillion", .LongScaleName = "decillion", .Example = 10 ^ +60I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "L", .Value = 10 ^ +63I, .Prefix = "Luma", .ShortScaleName = "vigintillion", .LongScaleName = "thousand decillion", .Example = 10 ^ +63I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "K", .Value = 10 ^ +66I, .Prefix = "Laka", .ShortScaleName = "unvigintillion", .LongScaleName = "undecillion", .Example = 10 ^ +66I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "J", .Value = 10 ^ +69I, .Prefix = "Jaja", .ShortScaleName = "duovigintillion", .LongScaleName = "thousand undecillion", .Example = 10 ^ +69I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "I", .Value = 10 ^ +72I, .Prefix = "Iluta", .ShortScaleName = "trevigintillion", .LongScaleName = "duodecillion", .Example = 10 ^ +72I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "H", .Value = 10 ^ +75I, .Prefix = "Huera", .ShortScaleName = "quattuorvigintillion", .LongScaleName = "thousand duodecillion", .Example = 10 ^ +75I})
            ' The exponent jumps here from 75 to 100, ending the steady step of three between
            ' entries. 10^100 and 10^101 still fit well inside the Double range, whose maximum is
            ' about 1.8E+308.
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "Gogol", .Value = 10 ^ +100I, .Prefix = "Gogol ", .ShortScaleName = "Vigintillion", .LongScaleName = "centillion", .Example = 10 ^ +225I})
            _listPrefix.Add(New SIPrefixInfo() With {.Symbol = "Y3", .Value = 10 ^ +101I, .Prefix = "Geopa", .ShortScaleName = "big decillion", .LongScaleName = "decicentillion", .Example = 10 ^ +675I})

        End Sub

        Public Shared Function GetInfo(ByVal length As Long, ByVal width As Integer) As SIPrefixInfo
            Return Nothing
        End Function

        Public Shared Function GetInfo(ByVal length As Decimal, ByVal width As Integer) As SIPrefixInfo
            Return Nothing
        End Function

    End Class

#End Region

#Region "Class SIPrefixInfo"
    ''' <summary>
    ''' System International Prefixes
    ''' </summary>
    ''' <remarks></remarks>
<System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class SIPrefixInfo
        Implements ICloneable

        ''' <summary>
        ''' Letter code shown for the prefix, one or two letters in most entries and longer for the
        ''' 10^100 and 10^101 entries.
        ''' </summary>
        Public Property Symbol As String
        Public Property Example As Double
        ''' <summary>
        ''' Multiplier the prefix stands for, held as a Double; the table sets it to 10 raised to
        ''' the entry's power, for example 1000 for kilo.
        ''' </summary>
        Public Property Value As Double
        Public Property Prefix As String
        ''' <summary>
        ''' InitializeListPrefix never sets ZeroLength or Amount, so table entries keep 0 and
        ''' Nothing there until a caller assigns them.
        ''' </summary>
        Public Property ZeroLength As Integer
        ''' <summary>
        ''' The table leaves both scale names empty for deca and gives hundred on both scales for
        ''' hecto.
        ''' </summary>
        Public Property ShortScaleName As String
        Public Property LongScaleName As String
        Public Property Amount As String

        ''' <summary>
        ''' Copies all eight properties into a new instance. Each property is a value type or an
        ''' immutable String, so changing the copy never touches the original, including the shared
        ''' table entries. The result is typed Object as ICloneable requires, so callers cast it
        ''' back with DirectCast.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim info As New SIPrefixInfo() With {.Prefix = Me.Prefix, _
                                                 .Value = Me.Value, _
                                                 .Example = Me.Example, _
                                                 .Symbol = Me.Symbol, _
                                                 .ShortScaleName = Me.ShortScaleName, _
                                                 .LongScaleName = Me.LongScaleName, _
                                                 .ZeroLength = Me.ZeroLength, _
                                                 .Amount = Me.Amount}
            Return info
        End Function

    End Class
#End Region

End Namespace
