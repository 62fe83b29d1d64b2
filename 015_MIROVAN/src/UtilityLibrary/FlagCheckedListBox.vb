Imports System.ComponentModel
Imports System.Drawing.Design

Namespace UtilityLibrary
''' <summary> This control wraps around a CheckedListBox allowing you to pick out Flag enum values. Some logic has been built in to allow you to set "exclusive" or conflicting (mutually exclusive) Flags. Setting an "exclusive" flag will remove the checkmark from the exclusive flag value's counterparts. </summary>
Partial Public Class FlagCheckedListBox
    Inherits System.Windows.Forms.CheckedListBox

    ''' <summary>Default constructor.</summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ' Contains the enum type
    Private _enumType As Type

    ' Contains the current value
    Private _enumValue As [Enum]

    ' Contains the current filter
    Private _list As String
    ''' <summary>
    ''' Set by CheckExclusive on every ItemCheck, so it only holds a meaningful value while that
    ''' event is being handled.
    ''' </summary>
    Private _delimiter As String
    Private _exclusiveFound As Boolean
    Private _exclusive As Boolean

    ' Create an array for storing the filter data
    Public Shared Filter As String()

    ''' <summary>Returns True if a filter is set.</summary>
    Public Shared Function HasFilter() As Boolean
        ' Check to see if the array is initialized
        HasFilter = ( Filter IsNot Nothing AndAlso Filter.Length > 0 )
    End Function

    ''' <summary>Sets the EnumType.</summary>
    Public Property EnumType() As Type
        Get
            EnumType = _enumType
        End Get
        Set(ByVal t As Type)

            _enumType = t

            If ( Not HasFilter() ) Then ClearFilter()

            ' The list is emptied on every assignment, even when the type does not change.
            MyClass.Items.Clear()

            If _enumType Is Nothing Then

                _enumValue = Nothing

            Else
                ' Items are rebuilt on every assignment of a type, including the same type again.
                Dim items As ArrayList = New ArrayList()
                Dim name As String

                ' The type must be an enum; Enum.GetValues throws ArgumentException for any other
                ' type.
                For Each enumValue As [Enum] In [Enum].GetValues(Me.EnumType)

                    ' Filter entries are compared to this name by exact, case-sensitive equality,
                    ' so surrounding spaces prevent a match.
                    name = System.Enum.GetName(_enumType, enumValue)

                    ' Use a custom array if it exists
                    If ( HasFilter() AndAlso Array.IndexOf(Filter, name) < 0 ) Then Continue For

                    ' Each value must fit in Integer; CInt throws OverflowException for larger
                    ' Long or UInt32 values.
                    items.Add(New FlagCheckedListBoxItem(CInt(CObj(enumValue)), name))
                Next

                _enumValue = CType(System.Enum.ToObject(_enumType, 0),  _
                  [Enum])

                MyClass.Items.AddRange(CType(items.ToArray(GetType(FlagCheckedListBoxItem)), FlagCheckedListBoxItem()))
            End If
        End Set
    End Property

    ''' <summary>Determines whether the checked item is exclusive.</summary>
    Private Sub CheckExclusive()

        Dim current As FlagCheckedListBoxItem
        Dim item As FlagCheckedListBoxItem
        Dim count As Integer

        _exclusiveFound = False

        current = Nothing
        ' ItemCheck fires before the new state is applied, so this sees the checked items as they
        ' were before the click.
        If ( MyBase.CheckedIndices.Count = 1 ) Then
            current = DirectCast(MyBase.Items(MyBase.CheckedIndices(0)), FlagCheckedListBoxItem)
        End If
        If ( current Is Nothing ) Then Exit Sub

        count = MyBase.Items.Count
        If ( count < 0 ) Then Exit Sub

        Dim index As Integer
        Dim lastIndex As Integer = count - 1

        For index = lastIndex To 0  Step -1

            item = DirectCast(MyBase.Items.Item(index), FlagCheckedListBoxItem)

            If ( Not current Is item AndAlso item.Value <> 0 AndAlso ( current.Value And item.Value ) = 0 ) Then Continue For

            ' The current item always passes this test against itself, so the result is True
            ' exactly when one item was checked.
            If ( ( current.Value And item.Value ) = item.Value ) Then
                _exclusiveFound = True
            End If
        Next
    End Sub

    ''' <summary>Clears the filter.</summary>
    Public Shared Sub ClearFilter()
        ' Filter is Shared, so clearing it affects every instance and every later EnumType
        ' assignment.
        If ( Not HasFilter() ) Then Exit Sub
        Filter = Nothing
    End Sub

    ''' <summary>Sets the list.</summary>
    Private Sub SetList(ByVal f As String)
        _list = f
    End Sub

    ''' <summary>Sets the List.</summary>
    Public Property List() As String
        Get
            List = _list
        End Get
        Set(ByVal f As String)
            Call SetList(f)
        End Set
    End Property

    ''' <summary>Sets the Delimiter.</summary>
    Public Property Delimiter() As String
        Get
            Delimiter = _delimiter
        End Get
        Set(ByVal d As String)
            Call SetDelimiter(d)
        End Set
    End Property


    Public Property Exclusive() As Boolean
        Get
            Exclusive = _exclusive
        End Get
        Set(ByVal bExclusive As Boolean)
            _exclusive = bExclusive
        End Set
    End Property

    ''' <summary>Sets the Delimiter.</summary>
    Private Sub SetDelimiter(ByVal d As String)
        _delimiter = d
    End Sub

    ''' <summary>Parses the List.</summary>
    Private Sub ParseList()

        Call [ClearFilter]()
        If ( _list Is Nothing OrElse _delimiter Is Nothing OrElse String.IsNullOrEmpty(_list.Trim()) OrElse String.IsNullOrEmpty(_delimiter.Trim()) ) Then Exit Sub
    End Sub

    ''' <summary>
    ''' Other members DirectCast every entry, so only FlagCheckedListBoxItem instances may be added
    ''' to Items.
    ''' </summary>
    Public Overloads Function Add(ByVal i As Integer, ByVal p As String) As FlagCheckedListBoxItem
        Dim e As FlagCheckedListBoxItem = New FlagCheckedListBoxItem(i, p)
        MyBase.Items.Add(e)
        Return e
    End Function

    Public Overloads Function Add(ByVal e As FlagCheckedListBoxItem) As FlagCheckedListBoxItem
        MyBase.Items.Add(e)
        Return e
    End Function

    'Enable exclusve
    Protected Overrides Sub OnItemCheck(ByVal e As ItemCheckEventArgs)

        ' Sets the exclusive value
        CheckExclusive()
        ' Raises the ItemCheck event
        MyBase.OnItemCheck(e)
        ' Exits if the control is not exclusive or no exclusive item was found
        If ( Not _exclusive OrElse Not _exclusiveFound ) Then Exit Sub

        Dim changedItem As FlagCheckedListBoxItem
        Dim item As FlagCheckedListBoxItem
        Dim count As Integer
        Dim I As Integer
        changedItem = DirectCast(MyBase.Items.Item(e.Index), FlagCheckedListBoxItem)
        ' Zero-valued items never trigger the exclusive pass.
        If ( changedItem.Value = 0 ) Then Exit Sub

        Dim checkedState, uncheckedState As Integer
        count = MyBase.Items.Count
        If count > 0 Then

            For I = 0 To count - 1

                item = DirectCast(MyBase.Items.Item(I),  FlagCheckedListBoxItem)
                ' Keeps items whose bits all lie within the changed item, including itself and
                ' zero-valued items. For 6, items 0, 2, 4 and 6 match, but 1 and 3 do not.
                If ( changedItem.Value And item.Value ) <> item.Value Then Continue For

                ' Acts only on counterparts when the clicked item is being checked. Each
                ' SetItemChecked that changes a state raises ItemCheck again, so this method re-enters.
                If ( I <> e.Index AndAlso e.NewValue = CheckState.Checked ) Then
                    MyBase.SetItemChecked(I, False)
                    checkedState = CInt(GetItemChecked(e.Index))
                    uncheckedState = CInt(CheckState.Unchecked)
                    If ( checkedState <> uncheckedState ) Then
                        SetItemChecked(e.Index, False)
                    End If
                End If
            Next I
        End If
    End Sub

    Protected Sub UpdateCheckedItems(ByVal iCheckedIndexCollection As Integer)
        MyBase.SetItemCheckState(iCheckedIndexCollection, CheckState.Checked)
    End Sub


    ''' <summary>
    ''' Applies the state to every item sharing a bit with ValueObject. For 5, items 1, 3, 4 and 5
    ''' change, but 2 and zero-valued items do not.
    ''' </summary>
    Protected Sub UpdateCheckedItems( ByVal ValueObject As FlagCheckedListBoxItem, ByVal StateValue As CheckState )

        Dim FlagListboxItem As FlagCheckedListBoxItem
        Dim HasItems As Integer = MyBase.Items.Count

        If HasItems < 0 Then Exit Sub

        ' Check the member items that have
        ' been selected
        Dim I As Integer

        For I = 0 To HasItems - 1
            ' Retrieve the next item
            FlagListboxItem = DirectCast(MyBase.Items.Item(I), FlagCheckedListBoxItem)
            ' Update it
            If CBool(ValueObject.Value And FlagListboxItem.Value) Then
                MyBase.SetItemCheckState(I, StateValue)
            End If
        Next

    End Sub

    Protected Sub UpdateCheckedItems( ByVal FilterString As String )

        Dim FlagListboxItem As FlagCheckedListBoxItem
        Dim HasItems As Integer = MyBase.Items.Count

        If HasItems < 0 Then Exit Sub

        Dim I As Integer

        For I = 0 To HasItems - 1

            ' Retrieve the next item
            FlagListboxItem = CType(MyBase.Items.Item(I), FlagCheckedListBoxItem)

            ' Check for an additional filter string
            If ( Not FilterString Is Nothing ) Then
                If FlagListboxItem.Caption = FilterString Then
                    ' Integer.MaxValue sets every bit except the sign bit, so this item then
                    ' overlaps every positive flag value.
                    FlagListboxItem.Value = CType(Integer.MaxValue, Integer)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Hidden so the designer does not write this value into generated code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property EnumValue() As [Enum]
        Get
            Dim item As FlagCheckedListBoxItem
            Dim index As Integer
            Dim result As Integer = 0

            ' The result is the OR of the checked items, so checking 1 and 4 yields 5.
            ' Enum.ToObject throws when EnumType is Nothing.
            For Each index In MyBase.CheckedIndices

                item = DirectCast(MyBase.Items(index), FlagCheckedListBoxItem)

                result = result Or item.Value
            Next

            Return CType([Enum].ToObject(_enumType, result),  [Enum])

        End Get
        Set(ByVal value As [Enum])

            ' An item is checked only when all its bits are in the value. For 5, items 0, 1, 4 and
            ' 5 are checked, but 2 and 6 are not. Each change raises ItemCheck.
            Dim item As FlagCheckedListBoxItem
            Dim index As Integer

            ' CInt of Nothing gives 0, so a Nothing value unchecks every non-zero item.
            Dim result As Integer =  CInt(CObj(value))

            ' Loop through all items
            For index = 0 To MyBase.Items.Count - 1

                ' Get item
                item = DirectCast(MyBase.Items(index),  FlagCheckedListBoxItem)

                ' If the current bitmask indicates this item is selected
                If ( (result And item.Value) = item.Value ) Then
                    ' Check it
                    MyBase.SetItemChecked(index, True)
                Else
                    ' Otherwise, uncheck it
                    MyBase.SetItemChecked(index, False)
                End If
            Next index

            ' Save value
            _enumValue = value

        End Set
    End Property

    Public Function GetCurrentValue() As Integer
        Dim item As FlagCheckedListBoxItem
        Dim index As Integer

        Dim result As Integer = 0

        ' Perform a bitwise OR of the value of each selected item
        For Each index In MyBase.CheckedIndices
            item = DirectCast(MyBase.Items(index),  FlagCheckedListBoxItem)
            result = result Or item.Value
        Next
        Return result
    End Function
    ''' <summary>Returns the current check string.</summary>
    Public Function GetStringValue() As String
        ' Create a list to hold our individual flag components
        Dim parts As List(Of String) = New List(Of String)()

        ' Loop through each selected index
        For Each i As Integer In CheckedIndices
            ' ToString yields the caption, so captions are listed in item order.
            parts.Add(MyBase.Items(i).ToString())
        Next

        ' Always joins with "|" regardless of Delimiter; with no checked items the result is an
        ' empty string.
        GetStringValue = [String].Join("|",  parts.ToArray())
    End Function

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property StringValue() As String
        Get
            Return GetStringValue()
        End Get
        Set(ByVal value As String)
        End Set
    End Property


End Class

' This is a wrapper that contains the item's caption
' and value.  FlagCheckedListBoxItem.ToString() returns
' the item's caption.
Public Class  FlagCheckedListBoxItem

    Private _value As Integer ' Value
    Private _caption As String ' Caption

    Public Property Value() As Integer
        Get
            Return _value
        End Get
        Set(ByVal value As Integer)
            _value = value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = value
        End Set
    End Property

    ' Constructor
    Public Sub New(ByVal i As Integer, ByVal p As String)
        Me.Value = i
        Me.Caption = p
    End Sub

    Public ReadOnly Property IsFlag() As Boolean
        Get
            ' Checks whether the value has any bit set
            Return ( Me.IsMemberFlag(Me) )
        End Get
    End Property


    ''' <summary>
    ''' True when the two values share at least one bit, so IsFlag is True for any non-zero value.
    ''' </summary>
    Public Function IsMemberFlag(ByVal item As FlagCheckedListBoxItem) As Boolean
        Return CBool(Me.Value And item.Value)
    End Function

    Public Overrides Function ToString() As String
        ToString = Me.Caption
    End Function
End Class
End Namespace
