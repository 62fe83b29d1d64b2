''' <summary>
''' Concrete class that represents the FlagCheckedListBoxItem and its flag status.
''' </summary>
Public Class FlagCheckedListBoxItem
    Private mValue As Integer
    Private mCaption As String
    ''' <summary>
    ''' Numeric weight and value of checklist member.
    ''' </summary>
    ''' <value>Any wholenumber for singletons and flag-powers for the flag members.</value>
    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal Value As Integer)
            ' Value here is the setter parameter, not the property. Any integer is stored as
            ' given, including zero, negatives and numbers that are not powers of two.
            mValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Caption for the FlagCheckedListBoxItem.
    ''' </summary>
    ''' <value>In the form of a value listing member of an enumeration.</value>
    Public Property Caption() As String
        Get
            Return mCaption
        End Get
        Set(ByVal Value As String)
            mCaption = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates new item.
    ''' </summary>
    ''' <param name="value">Flag or member weight.</param>
    ''' <param name="caption">Associated caption.</param>
    Public Sub New(ByVal value As Integer, ByVal caption As String)
        ' Me. is required here. VB names are case-insensitive, so a bare Value would mean the
        ' parameter and assign it to itself.
        Me.Value = value
        Me.mCaption = caption
    End Sub

    ''' <summary>
    ''' Indicates whether current value is member of power of two indicating flag status.
    ''' </summary>
    Public ReadOnly Property IsFlag() As Boolean
        Get
        End Get
    End Property
    ''' <summary>
    ''' Indicates whether current value is composed of given flag.
    ''' </summary>
    ''' <param name="item">Flag value.</param>
    ''' <returns>Returns true if members of flag.</returns>
    ''' <remarks>Numbers are derived from bit switches so should not overlap or derive, e.g. 4 and 32 are ok.</remarks>
    Public Function IsMemberFlag(ByVal item As FlagCheckedListBoxItem) As Boolean
    End Function
  Public Overrides Function ToString() As String
  End Function
End Class
