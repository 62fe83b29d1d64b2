' CheckedListBox of FlagCheckedListBoxItem entries whose check states follow bit relations between
' item values. OnItemCheck sends each change to UpdateCheckedItems, which checks or unchecks
' related items. In exclusive mode it first clears items that share no bit with the newly checked
' one. Enum type, enum value, list text and delimiter are plain settings that the drop-down
' editors fill in and read back. A shared Filter array, common to every instance, decides whether
' GetCurrentValue returns the stored enum value or a default, and GetStringValue joins the checked
' captions.
Imports System.Collections.Generic
Imports System.Text
Imports System.Windows.Forms

Namespace EnhControls

    Partial Public Class FlagCheckedListBox
        Inherits CheckedListBox
        ''' <summary>
        ''' Holds the constructor's default until an editor assigns the edited value's type.
        ''' </summary>
        Private m_EnumType As Type
        Private m_EnumValue As [Enum]
        Private m_List As String
        Private m_Delimiter As String
        ''' <summary>
        ''' Set to True when a nonzero item is added; nothing in this class resets it.
        ''' </summary>
        Private m_bFlag As Boolean
        Private isExclusive As Boolean
        ''' <summary>
        ''' Filter properties interface available at runtime
        ''' </summary>
        Public Shared Filter As String()

        ''' <summary>
        ''' InitializeComponent runs first, then EnumType gets a default before any editor sets it.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            m_EnumType = GetType(MIROVAN_DirectionEnum)
        End Sub

        ''' <summary>
        ''' Filter is shared by all instances; Nothing and an empty array both count as no filter.
        ''' </summary>
        Public Shared Function HasFilter() As Boolean
            If Filter IsNot Nothing AndAlso Filter.Length > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Property EnumType() As Type
            Get
                Return m_EnumType
            End Get
            Set(Value As Type)
                m_EnumType = Value
            End Set
        End Property

        Public Property List() As String
            Get
                Return m_List
            End Get
            Set(Value As String)
                m_List = Value
            End Set
        End Property

        Public Property Delimiter() As String
            Get
                Return m_Delimiter
            End Get
            Set(Value As String)
                m_Delimiter = Value
            End Set
        End Property

        Public Property Exclusive() As Boolean
            Get
                Return isExclusive
            End Get
            Set(Value As Boolean)
                isExclusive = Value
            End Set
        End Property

        Public Shared Sub ClearFilter()
            Filter = Nothing
        End Sub

        ''' <summary>
        ''' Add item to filtered check listbox
        ''' </summary>
        ''' <param name="val"></param>
        ''' <param name="name"></param>
        ''' <returns></returns>
        Public Function Add(val As Integer, name As String) As FlagCheckedListBoxItem

            Dim comb As FlagCheckedListBoxItem = New FlagCheckedListBoxItem(val, name)
            Me.Items.Add(comb)
            ' Any nonzero value marks the list as holding flags; zero-valued items alone do not.
            If val <> 0 Then m_bFlag = True
            Return (comb)

        End Function

        ''' <summary>
        ''' Add item to filtered check listbox
        ''' </summary>
        ''' <param name="comb"></param>
        ''' <returns></returns>
        Public Function Add(comb As FlagCheckedListBoxItem) As FlagCheckedListBoxItem

            Me.Items.Add(comb)
            If comb.Value <> 0 Then m_bFlag = True
            Return (comb)

        End Function

        ''' <summary>
        ''' Format the filtered enumarations values
        ''' </summary>
        ''' <param name="e"></param>
        Protected Overrides Sub OnItemCheck(e As ItemCheckEventArgs)

            ' The base call raises the ItemCheck event before the cascade runs, so handlers see
            ' the clicked item before related items change.
            MyBase.OnItemCheck(e)

            ' e.CurrentValue is the state before the click. Checking an item cascades only in
            ' exclusive mode, unchecking always cascades, and an indeterminate item does nothing.
            ' Each SetItemChecked in a cascade raises ItemCheck again, so cascades recurse through
            ' this method.
            Select Case e.CurrentValue
                Case CheckState.Unchecked
                    If isExclusive Then UpdateCheckedItems(CType(Me.Items(e.Index), FlagCheckedListBoxItem), e.NewValue)
                Case CheckState.Checked
                    UpdateCheckedItems(CType(Me.Items(e.Index), FlagCheckedListBoxItem), e.NewValue)
            End Select

        End Sub

        Protected Sub UpdateCheckedItems(val As Integer)

            ' Unchecks every checked item that shares no bit with val. With val 4 and items 1 and
            ' 6 checked, 1 And 4 = 0 unchecks 1, while 6 And 4 = 4 keeps 6. A zero-valued item
            ' shares no bit, so it is always unchecked.
            For Each comb As FlagCheckedListBoxItem In Me.CheckedItems
                If (comb.Value And val) = 0 Then SetItemChecked(Me.Items.IndexOf(comb), False)
            Next

        End Sub

        Protected Sub UpdateCheckedItems(comb As FlagCheckedListBoxItem, checked As CheckState)
            Dim i As Integer

            Select Case checked
                Case CheckState.Checked
                    ' In exclusive mode, unrelated items are cleared first. Then each other item
                    ' whose value contains all of comb's bits is checked: checking 1 also checks
                    ' an item of 3, but checking 3 leaves an item of 1 alone. The clicked item is
                    ' skipped because the base control applies its new state after ItemCheck.
                    If isExclusive Then UpdateCheckedItems(comb.Value)
                    For i = 0 To Me.Items.Count - 1 Step 1
                        If Me.Items(i) Is comb Then Continue For
                        If comb.IsMemberFlag(CType(Me.Items(i), FlagCheckedListBoxItem)) Then
                            SetItemChecked(i, True)
                        End If
                    Next
                Case CheckState.Unchecked
                    ' Unchecking clears every zero-valued item and every item whose bits all lie
                    ' inside comb's value; unchecking 3 clears items 0, 1 and 2 but not 4.
                    For i = 0 To Me.Items.Count - 1 Step 1
                        If Me.Items(i) Is comb Then Continue For
                        If CType(Me.Items(i), FlagCheckedListBoxItem).Value = 0 Then
                            SetItemChecked(i, False)
                        Else
                            If CType(Me.Items(i), FlagCheckedListBoxItem).IsMemberFlag(comb) Then SetItemChecked(i, False)
                        End If

                    Next
            End Select

        End Sub

        Protected Sub UpdateCheckedItems(items As String)
            Dim i As Integer
            ' Each delimited piece checks the first item whose caption equals it. Pieces that
            ' match no caption are ignored, and no item is ever unchecked here.
            Dim sar As String() = items.Split(m_Delimiter)

            For Each s As String In sar

                For i = 0 To Me.Items.Count - 1

                    If s = CType(Me.Items(i), FlagCheckedListBoxItem).ToString Then

                        SetItemChecked(i, True)
                        Exit For

                    End If

                Next

            Next

        End Sub

        Public Function GetCurrentValue() As Integer
            ' With a filter set, the stored enum value is returned as an integer; otherwise a
            ' fixed default is returned.
            If HasFilter() Then Return Convert.ToInt32(EnumValue) Else Return DefaultMIROVAN_DirectionEnum
        End Function

        Public Function GetStringValue() As String
            Dim sb As StringBuilder = New StringBuilder
            ' Always joins with a comma, whatever Delimiter holds: checked captions A and B give
            ' A,B, and no checked items give an empty string.
            For Each comb As FlagCheckedListBoxItem In Me.CheckedItems
                sb.AppendFormat("{0},", comb.ToString)
            Next
            Dim strReply As String = sb.ToString
            If strReply <> "" Then
                ' Drops the trailing comma the loop leaves after the last caption.
                strReply = strReply.Substring(0, strReply.Length - 1)
            End If
            Return strReply
        End Function

        Private Sub FilterListItems()
            Dim filteredEnvirements As List(Of [Enum]) = New List(Of [Enum])()
            Dim t As System.Type = GetType(FlagCheckedListBox)
            For Each currentFilter As String In FlagCheckedListBox.Filter
                Dim fields As System.Reflection.FieldInfo() = t.GetFields(System.Reflection.BindingFlags.[Public] Or System.Reflection.BindingFlags.[Static] Or System.Reflection.BindingFlags.DeclaredOnly)

                For Each fi As System.Reflection.FieldInfo In fields

                    If fi.IsLiteral AndAlso Not fi.IsInitOnly AndAlso fi.FieldType Is t Then
                        filteredEnvirements.Add(CType(fi.GetValue(Nothing), [Enum]))
                    End If
                Next
            Next
        End Sub

        Private Sub PerformFilterAdd(name As String)
            Me.Items.Add(name)
        End Sub

        Private Sub PerformFilterRemove(name As String)
            Me.Items.Remove(name)
        End Sub

        Private Sub GetFlagNames()
            Dim filterNames As List(Of String) = New List(Of String)
            Dim t As System.Type = GetType(FlagCheckedListBox)
            For Each s As String In FlagCheckedListBox.Filter
                Dim fis As System.Reflection.FieldInfo() = t.GetFields(System.Reflection.BindingFlags.[Public] Or System.Reflection.BindingFlags.[Static] Or System.Reflection.BindingFlags.DeclaredOnly)
                For Each fi As System.Reflection.FieldInfo In fis
                    If fi.IsLiteral AndAlso Not fi.IsInitOnly AndAlso fi.FieldType Is t Then

                        filterNames.Add(CType(fi.GetValue(Nothing), [Enum]).ToString)

                    End If
                Next

            Next
        End Sub

        ''' <summary>
        ''' Apply the EnumAttribute set on the EnumType
        ''' </summary>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
        Public Property EnumValue() As [Enum]
            Get
                Return m_EnumValue
            End Get
            Set(value As [Enum])
                m_EnumValue = value
            End Set
        End Property

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
        Public Property StringValue() As String
            Get
                ' Backed by the same field as List, so setting either one changes both.
                Return m_List
            End Get
            Set(value As String)
                m_List = value
            End Set
        End Property

    End Class
End Namespace
