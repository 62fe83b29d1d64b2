Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' Accepts 3 property inputs, one is an Array, then 2 more optional
    ''' It handles both numeric and text keys and values
    ''' </summary>
    Public Class MyList
        ''' <summary>
        ''' Until a setter runs, the String and Object fields hold Nothing and mItemData holds 0.
        ''' </summary>
        Private mName As String
        Private mDescription As String
        Private mItemData As Integer
        ''' <summary>
        ''' The GUID is kept as text, while GetIndex takes a System.Guid, so comparing the two needs
        ''' a conversion between them.
        ''' </summary>
        Private mGUID As String
        Private mTag As Object

        ''' <summary>
        ''' This may be empty or filled both when defined
        ''' </summary>
        Public Property [Name] As String
            Get
                Return mName
            End Get
            Set(ByVal _Name As String)
                mName = _Name
            End Set
        End Property

        ''' <summary>
        ''' This may be empty or filled both when defined
        ''' </summary>
        Public Property Description As String
            Get
                Return mDescription
            End Get
            Set(ByVal _Desc As String)
                mDescription = _Desc
            End Set
        End Property

        Public Property GUID As String
            Get
                Return mGUID
            End Get
            Set(ByVal newGUID As String)
                mGUID = newGUID
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return mTag
            End Get
            Set(ByVal newTag As Object)
                mTag = newTag
            End Set
        End Property

        ''' <summary>
        ''' This is the local variable
        ''' </summary>
        Public Property ItemData As Integer
            Get
                Return mItemData
            End Get
            Set(ByVal iData As Integer)
                mItemData = iData
            End Set
        End Property

        ''' <summary>
        ''' Return the Length of the array
        ''' </summary>
        Public ReadOnly Property Length As Integer
            Get
                ' Length reads the same field as ItemData, so setting ItemData also changes
                ' Length; for example, ItemData = 5 makes Length 5.
                Return mItemData
            End Get
        End Property

        ''' <summary>
        ''' Handle the string result back
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Object.ToString gives the full type name, MIROVAN.UtilityLibrary.MyList. A ListBox
            ' with no DisplayMember therefore shows that name, not Name.
            Return MyBase.ToString()
        End Function

        ''' <summary>
        ''' The index of the GUID
        ''' </summary>
        Public Shared Function GetIndex(ByVal items As IEnumerable, ByVal id As Guid) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Add Name/Value with required Type
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Add array of values
        ''' </summary>
        ''' <param name="list">The list object</param>
        Public Sub New(ByVal list As String, ByVal value As Integer)
        End Sub

        ''' <summary>
        ''' Add list of names
        ''' </summary>
        ''' <param name="names">The list of names comma-delimited</param>
        Public Sub New(ByVal list As String, ByVal names As String)
        End Sub

        ''' <summary>
        ''' Add list of names
        ''' </summary>
        ''' <param name="item">A tag or picture attribute</param>
        Public Sub New(ByVal list As String, ByVal item As Object)
        End Sub

        ''' <summary>
        ''' Add array of values and a name
        ''' </summary>
        ''' <param name="list">The list object</param>
        ''' <param name="listName">The name attributed to the array</param>
        Public Sub New(ByVal list As String, ByVal value As Integer, ByVal listName As String)
        End Sub

        ''' <summary>
        ''' Add array of values and a name
        ''' </summary>
        ''' <param name="list">The list object</param>
        ''' <param name="names">The list of names comma-delimited</param>
        Public Sub New(ByVal list As String, ByVal names As String, ByVal tagValue As Object)
        End Sub

        ''' <summary>
        ''' A constructor that handles an array of integer and a tag
        ''' </summary>
        ''' <param name="list">The array</param>
        ''' <param name="listName">The name of the array</param>
        ''' <param name="tagValue">The tag</param>
        Public Sub New(ByVal list As String, ByVal value As Integer, ByVal listName As String, ByVal tagValue As Object)
        End Sub

        ''' <summary>
        ''' A constructor that handles an array of strings and a tag
        ''' </summary>
        ''' <param name="list">The array</param>
        ''' <param name="listName">The name of the array</param>
        ''' <param name="tagValue">The tag</param>
        Public Sub New(ByVal list As String, ByVal names As String, ByVal value As Integer, ByVal listName As String, ByVal tagValue As Object)
        End Sub

    End Class
End Namespace
