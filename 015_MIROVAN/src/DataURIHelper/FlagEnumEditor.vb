Namespace DataURIHelper
#Region "Basic CheckedListBox"
''' <summary>
''' CheckedListBox which can store values of type int and string. Values can be treated as enumeration or as flags.
''' </summary>
Partial Public Class FlagCheckedListBox

	''' <summary>
	''' Shared by every instance. HasFilter treats Nothing and an empty array alike.
	''' </summary>
	Public Shared Filter() As String

	''' <summary>
	''' Returns, if filter is assigned.
	''' </summary>
	Public Shared Function HasFilter() As Boolean
		Return Filter IsNot Nothing AndAlso Filter.Length > 0
	End Function

	''' <summary>
	''' Sets the filter to contain no items.
	''' </summary>
	Public Shared Sub ClearFilter()
		Filter = {}
	End Sub

	Private mType As Type
	Private mValue As [Enum]
	Private mString As String
	Private mList As String
	Private mDelimiter As String
	Private mExclusive As Boolean
	''' <summary>
	''' Gets or sets the type of enumeration represented by this FlagCheckedListBox.
	''' </summary>
	Public Property EnumType() As Type
		Get
			Return mType
		End Get
		Set(ByVal value As Type)
			mType = value
			' A type that is not an enum is stored as Nothing rather than rejected. Otherwise the
			' current value is re-applied so the checks match the new type.
			If mType IsNot Nothing AndAlso Not mType.IsSubclassOf(GetType([Enum])) Then
				mType = Nothing
			Else
				EnumValue = mValue
			End If
		End Set
	End Property

	''' <summary>
	''' Item texts, separated by Delimiter.
	''' </summary>
	Public Property List() As String
		Get
			Return mList
		End Get
		Set(ByVal value As String)
			mList = value
			' Re-runs StringValue so mString is rebuilt from the checked items using the new list
			' or delimiter.
			StringValue = mString
		End Set
	End Property

	''' <summary>
	''' String which separates items in List.
	''' </summary>
	Public Property Delimiter() As String
		Get
			Return mDelimiter
		End Get
		Set(ByVal value As String)
			mDelimiter = value
			StringValue = mString
		End Set
	End Property

	''' <summary>
	''' Gets or sets if FlagCheckedListBox acts as exclusive enumeration or as flag enumeration.
	''' </summary>
	Public Property Exclusive() As Boolean
		Get
			Return mExclusive
		End Get
		Set(ByVal value As Boolean)
			mExclusive = value
		End Set
	End Property

	''' <summary>
	''' Adds an item to the FlagCheckedListBox.
	''' </summary>
	Public Overloads Function Add(ByVal value As Integer, ByVal caption As String) As FlagCheckedListBoxItem
		Dim item As New FlagCheckedListBoxItem(value, caption)
		Return Add(item)
	End Function

	''' <summary>
	''' Adds an item to the FlagCheckedListBox.
	''' </summary>
	Public Overloads Function Add(ByVal item As FlagCheckedListBoxItem) As FlagCheckedListBoxItem
		Return DirectCast(MyBase.Items(MyBase.Items.Add(item)), FlagCheckedListBoxItem)
	End Function

#Region "Item Management"

	''' <summary>
	''' Flag for avoiding recursive calls.
	''' </summary>
	Private updateCheckedItemsMode As Boolean = True

	''' <summary>
	''' Updates the CheckState of the items.
	''' </summary>
	''' <param name="e">Argument of the OnItemCheck.</param>
	Protected Overrides Sub OnItemCheck(ByVal e As System.Windows.Forms.ItemCheckEventArgs)
		MyBase.OnItemCheck(e)

		If Not updateCheckedItemsMode Then
			Return
		End If

		Dim item As FlagCheckedListBoxItem

		item = DirectCast(MyBase.Items(e.Index), FlagCheckedListBoxItem)


		' In exclusive mode, checking an item unchecks all other items.
		If mExclusive AndAlso e.NewValue = CheckState.Checked Then
			For i As Integer = 0 To MyBase.Items.Count - 1
				If i <> e.Index Then
					UpdateCheckedItems(DirectCast(MyBase.Items(i), FlagCheckedListBoxItem), CheckState.Unchecked)
				End If
			Next i
		End If

		' Re-applies the new state through SetItemCheckState with the guard turned off.
		UpdateCheckedItems(item, e.NewValue)

	End Sub

	''' <summary>
	''' Updates the CheckState of the items.
	''' </summary>
	''' <param name="value">The new value.</param>
	Protected Sub UpdateCheckedItems(ByVal value As Integer)
		Dim item As FlagCheckedListBoxItem
		Dim i As Integer

		' An item is checked when it shares any bit with value. Example: value 5 checks items 1, 4
		' and 5, unchecks 2; an item with value 0 is never checked.
		For i = MyBase.Items.Count - 1 To 0 Step -1

			item = DirectCast(MyBase.Items(i), FlagCheckedListBoxItem)
			UpdateCheckedItems(item, If(item.IsMemberFlag(New FlagCheckedListBoxItem(value, Nothing)), CheckState.Checked, CheckState.Unchecked))

		Next i
	End Sub

	''' <summary>
	''' Updates the CheckState of the item.
	''' </summary>
	''' <param name="item">The item to update.</param>
	''' <param name="state">The new CheckState.</param>
	Protected Sub UpdateCheckedItems(ByVal item As FlagCheckedListBoxItem, ByVal state As CheckState)

		Dim index As Integer

		' FlagCheckedListBoxItem does not override Equals, so the same instance must be in Items;
		' IndexOf gives -1 otherwise.
		index = MyBase.Items.IndexOf(item)

		' The guard is lowered only around this one call and raised again right after.
		updateCheckedItemsMode = False

		MyBase.SetItemCheckState(index, state)
		updateCheckedItemsMode = True
	End Sub

	''' <summary>
	''' Updates the CheckState of the items.
	''' </summary>
	''' <param name="listText">The new List.</param>
	''' <remarks>For correct behaviour, this method only works in exclusive mode (Exclusive = true) and in flag mode (Exclusive = false), but not in transitional mode.</remarks>
	Protected Sub UpdateCheckedItems(ByVal listText As String)
		' Indices are copied first because CheckedIndices changes as items are unchecked below.
		Dim newIndex As Integer() = MyBase.CheckedIndices.Cast(Of Integer)().ToArray()

		For i = 0 To MyBase.Items.Count - 1
			MyBase.SetItemChecked(i, False)
		Next i

		For Each index In newIndex
			MyBase.SetItemChecked(index, True)
		Next index
	End Sub

	''' <summary>
	''' Gets the current value.
	''' </summary>
	Public Function GetCurrentValue() As Integer
		Dim value As Integer

		' ORs all checked values. Example: checked 1 and 4 give 5; nothing checked gives 0.
		For Each Item As FlagCheckedListBoxItem In CheckedItems
			value = value Or Item.Value
		Next Item

		Return value
	End Function

	''' <summary>
	''' Gets the selected text flag.
	''' </summary>
	Public Function GetStringValue() As String

		Dim strList As New System.Text.StringBuilder()
		Dim first As Boolean = True

		' Joins item values, not captions, in list order. Example: checked 1 and 4 with delimiter
		' "," give "1,4"; nothing checked gives "".
		For Each item As FlagCheckedListBoxItem In CheckedItems
			If first Then
				strList.Append(item.Value.ToString)
				first = False
			Else
				strList.Append(mDelimiter & item.Value.ToString)
			End If
		Next item

		Return strList.ToString()

	End Function

#End Region

	''' <summary>
	''' Updates the value of the Enumeration.
	''' </summary>
	Private Sub EnumValueChanged()
		mValue = Forms.EnumData.ValueToEnum(GetCurrentValue, EnumType)
	End Sub
	Private Sub StringValueChanged()
		mString = GetStringValue()
	End Sub
	''' <summary>
	''' Sets the value and updates the CheckState of items.
	''' </summary>
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public Property EnumValue() As [Enum]
		Get
			Return mValue
		End Get
		Set(ByVal value As [Enum])
			mValue = value

			' Order matters: checks are set from the new value first, then EnumValueChanged
			' replaces mValue with what the checked items add up to, so bits no item covers are
			' dropped.
			UpdateCheckedItems(Forms.EnumData.EnumToValue(value))
			EnumValueChanged()
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
	Public Property StringValue() As String
		Get
			Return mString
		End Get
		Set(ByVal value As String)
			' The assigned text is replaced at once by the text built from the checked items, so
			' the getter returns the checked values, not what was set.
			mString = value
			StringValueChanged()
		End Set
	End Property
End Class

Public Class FlagCheckedListBoxItem

	Public Sub New(ByVal itemValue As Integer, ByVal itemCaption As String)
		Me.Value = itemValue
		Me.Caption = itemCaption
	End Sub

	Private mValue As Integer

	Public Property Value() As Integer
		Get
			Return mValue
		End Get
		Set(ByVal newvalue As Integer)
			mValue = newvalue
		End Set
	End Property

	Private mCaption As String

	Public Property Caption() As String
		Get
			Return mCaption
		End Get
		Set(ByVal value As String)
			mCaption = value
		End Set
	End Property

	''' <summary>
	''' Gets whether this item is flagged or not.
	''' </summary>
	Public ReadOnly Property IsFlag() As Boolean
		Get
			' True only for a single set bit. Example: 4 is true; 6 and 0 are false.
			Return mValue <> 0 AndAlso (mValue And (mValue - 1)) = 0
		End Get
	End Property

	''' <summary>
	''' Gets whether the given value is (at least partially) represented by this item.
	''' </summary>
	Public Function IsMemberFlag(ByVal other As FlagCheckedListBoxItem) As Boolean
		' True when any bit is shared; a zero on either side never matches.
		Return (mValue And other.Value) <> 0
	End Function

	''' <summary>
	''' Gets the caption as string representation.
	''' </summary>
	Public Overrides Function ToString() As String
		' The list box shows this text for the item.
		Return Caption
	End Function


End Class

#End Region


End Namespace
