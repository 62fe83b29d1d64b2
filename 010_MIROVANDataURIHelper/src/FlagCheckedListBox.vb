Imports System.ComponentModel

''' <summary>
''' This is a partial class. The CheckedListBox base and the components container are declared in
''' FlagCheckedListBox.Designer.vb.
''' </summary>
Public Class FlagCheckedListBox
  Public Sub New()
    ' Creates the components container that Dispose releases, so every constructor must make this
    ' call.
    Me.InitializeComponent()
  End Sub

  ''' <summary>
  ''' Shared, so every FlagCheckedListBox sees one Filter array. Setting it on one list affects all
  ''' the others.
  ''' </summary>
  Public Shared Filter() As String
  Public Shared Sub ClearFilter()
  End Sub
  ''' <summary>
  ''' Check to see whether current FlagCheckedListBox has filter.
  ''' </summary>
  ''' <returns>True or False</returns>
  Public Shared Function HasFilter() As Boolean
  End Function
  ''' <summary>
  ''' Specify the enumerable type to use when constructing automatic lists.
  ''' </summary>
  Public Property EnumType() As Type
    Get
    End Get
    Set(ByVal Value As Type)
    End Set
  End Property
  ''' <summary>
  ''' Specify the string to use when constructing manual FlagCheckedListBoxItems lists.
  ''' </summary>
  Public Property [List]() As String
    Get
    End Get
    Set(ByVal Value As String)
    End Set
  End Property
  ''' <summary>
  ''' Specify the delimter to use when constructing manual FlagCheckedListBoxItems lists.
  ''' </summary>
  Public Property Delimiter() As String
    Get
    End Get
    Set(ByVal Value As String)
    End Set
  End Property
  ''' <summary>
  ''' Get or Set whether this CheckedListBox is flag-exclusive type.
  ''' </summary>
  Public Property Exclusive() As Boolean
    Get
    End Get
    Set(ByVal Value As Boolean)
    End Set
  End Property
  ''' <summary>
  ''' Add the specified Items to the ListBox.
  ''' </summary>
  ''' <param name="value">Points to Add.</param>
  Public Function Add(ByVal value As Integer, ByVal caption As String) As FlagCheckedListBoxItem
  End Function
  Public Function Add(ByVal obj As FlagCheckedListBoxItem) As FlagCheckedListBoxItem
  End Function
  ''' <summary>
  ''' Override to fire UpdateCheckedItems.
  ''' </summary>
  ''' <param name="e">Points to ItemCheck event args.</param>
  Protected Overrides Sub OnItemCheck(ByVal e As System.Windows.Forms.ItemCheckEventArgs)
  End Sub
  ''' <summary>
  ''' Process flags for selecting flag or zero.
  ''' </summary>
  Protected Sub UpdateCheckedItems(ByVal i As Integer)
  End Sub
  Protected Sub UpdateCheckedItems(ByVal item As FlagCheckedListBoxItem, ByVal state As System.Windows.Forms.CheckState)
  End Sub
  ''' <summary>
  ''' Process flags for selecting "All".
  ''' </summary>
  Protected Sub UpdateCheckedItems(ByVal s As String)
  End Sub
  ''' <summary>
  ''' Return the current value of FlagCheckedListBox
  ''' </summary>
  ''' <returns>A bit flag of selected items.</returns>
  Public Function GetCurrentValue() As Integer
  End Function
  Public Function GetStringValue() As String
  End Function
  ''' <summary>
  ''' Set the default EnumString to value's corresponding EnumString.
  ''' </summary>
  Private Sub SetDefault()
  End Sub

#Region "Private declarations"
  Private mEnumType As Type
  ''' <summary>
  ''' Typed as [Enum], so it can hold a value of any enumeration type. The compiler does not tie it
  ''' to mEnumType.
  ''' </summary>
  Private mEnumValue As [Enum]
  Private mList As String
  Private mDelimiter As String
  Private IsClearing As Boolean
  Private mExclusive As Boolean
#End Region

#Region "Operations"
  Private Sub LoadFromList(ByVal s As String)
  End Sub
  Private Sub LoadFromEnum(ByVal s As String)
  End Sub
  Private Sub ClearList()
  End Sub
#End Region

#Region "Properties"
  ''' <summary>
  ''' Get or Set the current Value of FlagCheckedListBox.
  ''' </summary>
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Property EnumValue() As [Enum]
    Get
    End Get
    Set(ByVal Value As [Enum])
    End Set
  End Property
  ''' <summary>
  ''' Hidden, like EnumValue, so the designer writes neither value into InitializeComponent. Both
  ''' are set only in code at run time.
  ''' </summary>
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Property StringValue() As String
    Get
    End Get
    Set(ByVal Value As String)
    End Set
  End Property
#End Region
End Class
