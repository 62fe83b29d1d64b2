' A checked list box and two property-grid drop-down editors built on it let a user pick several
' values at once. FlagEnumUIEditor passes the property's enum value to the box through EnumValue.
' The box lists the enum's names, checks those whose bits are set, and returns the OR of the
' checked values after the drop-down closes. StringEnumUIEditor reads the property's attributes to
' choose between enum names and a delimited list. It loads the current text through StringValue
' and returns the checked captions joined by the delimiter. The shared Filter hides the listed
' names in every box.
Imports System
Imports System.Linq
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Drawing
Imports System.Security.Permissions


''' <summary>
''' Pairs an integer value with the caption shown in the list; ToString returns the caption so the
''' list box displays it.
''' </summary>
Public Class FlagCheckedListBoxItem
    Private _Value As Integer
    Private _Caption As String

    Public Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal Value As Integer)
            _Value = Value
        End Set
    End Property
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal Value As String)
            _Caption = Value
        End Set
    End Property
    Public Sub New(ByVal v As Integer, _
      ByVal c As String)
        Me.Value = v
        Me.Caption = c
    End Sub
    Public ReadOnly Property IsFlag() As Boolean
        Get
            ' x And (x - 1) clears the lowest set bit, so the result is zero when at most one bit
            ' is set: 4 And 3 = 0 gives True, 6 And 5 = 4 gives False, and 0 And -1 = 0 also gives
            ' True.
            Return (Value And (Value - 1)) = 0
        End Get
    End Property

    ''' <summary>
    ''' True only for a single-bit item whose bits all lie inside composite, e.g. item 2 against
    ''' composite 6: 2 And 6 = 2, so True; composite must not be Nothing.
    ''' </summary>
    Public Function IsMemberFlag(ByVal composite As FlagCheckedListBoxItem) As Boolean
        If (Not IsFlag) OrElse ((Value And composite.Value) <> Value) Then
            Return False
        End If
        Return True
    End Function

    Public Overrides Function ToString() As String
        Return Caption
    End Function
End Class
Public Class FlagCheckedListBox
    Inherits CheckedListBox

    ''' <summary>
    ''' Shared by every instance: FillEnumMembers and LoadValues skip any name it contains, and
    ''' Nothing or an empty array skips nothing.
    ''' </summary>
    Public Shared Filter() As String

    Public Overloads Shared Function HasFilter() As Boolean
        If Filter IsNot Nothing AndAlso Filter.Length > 0 Then
            Return True
        End If
        Return False
    End Function

    Private m_enumType As Type
    Private m_enumValue As [Enum]
    Private m_List As String
    Private m_Delimiter As String
    ''' <summary>
    ''' Used only when EnumType is not a flags enum: checking or unchecking one item then unchecks
    ''' all the others.
    ''' </summary>
    Private m_Exclusive As Boolean
    Public Property EnumType() As Type
        Get
            Return m_enumType
        End Get
        Set(ByVal value As Type)
            m_enumType = value
        End Set
    End Property
    Public Property List() As String
        Get
            Return m_List
        End Get
        Set(ByVal value As String)
            m_List = value
        End Set
    End Property
    Public Property Delimiter() As String
        Get
            Return m_Delimiter
        End Get
        Set(ByVal value As String)
            m_Delimiter = value
        End Set
    End Property
    Public Property Exclusive() As Boolean
        Get
            Return m_Exclusive
        End Get
        Set(ByVal value As Boolean)
            m_Exclusive = value
        End Set
    End Property
    ''' <summary>
    ''' Array.Clear sets each entry to Nothing but keeps the length, so HasFilter still returns True
    ''' afterward while no name matches any longer.
    ''' </summary>
    Public Shared Sub ClearFilter()
        If Filter IsNot Nothing AndAlso Filter.Length > 0 Then
            Array.Clear(Filter, 0, Filter.Length)
        End If
    End Sub

    Public Function Add(ByVal v As Integer, ByVal c As String) As FlagCheckedListBoxItem
        Dim fi As New FlagCheckedListBoxItem(v, c)
        Items.Add(fi)
        Return fi
    End Function
    Public Function Add(ByVal Item As FlagCheckedListBoxItem) As FlagCheckedListBoxItem
        Items.Add(Item)
        Return Item
    End Function
    ''' <summary>
    ''' SetItemChecked raises ItemCheck again; the flag marks checks set by UpdateCheckedItems so
    ''' the flags branch of OnItemCheck ignores them instead of recursing.
    ''' </summary>
    Private isUpdatingCheckStates As Boolean = False
    ''' <summary>
    ''' ItemCheck fires before the state changes, so GetItemChecked still reports the old state for
    ''' e.Index and the new state is passed explicitly. Without a flags enum, the first item acts as
    ''' a "none" entry: a change to it unchecks all the rest, and a change to any other item
    ''' unchecks it. This applies whether the item is being checked or unchecked.
    ''' </summary>
    Protected Overrides Sub OnItemCheck(ByVal e As ItemCheckEventArgs)
        MyBase.OnItemCheck(e)
        If m_enumType IsNot Nothing AndAlso m_enumType.IsDefined(GetType(FlagsAttribute), False) Then
            If isUpdatingCheckStates Then
                Return
            End If
            Dim Item As FlagCheckedListBoxItem = TryCast(Items(e.Index), FlagCheckedListBoxItem)
            UpdateCheckedItems(Item, e.NewValue)
        Else
            If m_Exclusive Then
                For i As Integer = 0 To Items.Count - 1
                    If e.Index <> i Then
                        SetItemChecked(i, False)
                    End If
                Next
            Else
                If e.Index = 0 Then
                    For i As Integer = 1 To Items.Count - 1
                        SetItemChecked(i, False)
                    Next
                Else
                    SetItemChecked(0, False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets every check from a bit mask: a zero-valued item is checked only when the mask is 0, and
    ''' any other item is checked when all its bits are in the mask. For items 0, 1, 4 and 5 with
    ''' mask 5, item 0 is unchecked and 1, 4 and 5 are checked.
    ''' </summary>
    Protected Sub UpdateCheckedItems(ByVal value As Integer)
        isUpdatingCheckStates = True
        Dim Item As FlagCheckedListBoxItem
        For i As Integer = 0 To Items.Count - 1
            Item = TryCast(Items(i), FlagCheckedListBoxItem)
            If Item IsNot Nothing Then
                If Item.Value = 0 Then
                    SetItemChecked(i, value = 0)
                Else
                    If ((Item.Value And value) = Item.Value) AndAlso Item.Value <> 0 Then
                        SetItemChecked(i, True)
                    Else
                        SetItemChecked(i, False)
                    End If
                End If
            End If
        Next
        isUpdatingCheckStates = False
    End Sub
    ''' <summary>
    ''' Rebuilds the mask from the checks as they were before this change, then adds or removes the
    ''' changed item's bits and reapplies the mask, so composite and single flags stay consistent.
    ''' Example with items 1, 2 and 3: mask 3, unchecking 2 gives 3 And Not 2 = 1, so only item 1
    ''' stays checked. Checking a zero-valued item first clears the checks, so the mask ends at 0.
    ''' </summary>
    Protected Sub UpdateCheckedItems(ByVal composite As FlagCheckedListBoxItem, ByVal cs As CheckState)
        If composite.Value = 0 Then
            UpdateCheckedItems(0)
        End If
        Dim IValue As Integer = 0 : Dim Item As FlagCheckedListBoxItem
        For i As Integer = 0 To Items.Count - 1
            Item = TryCast(Items(i), FlagCheckedListBoxItem)
            If GetItemChecked(i) Then IValue = IValue Or Item.Value
        Next
        If cs = CheckState.Unchecked Then
            IValue = IValue And (Not composite.Value)
        Else
            IValue = IValue Or composite.Value
        End If
        UpdateCheckedItems(IValue)
    End Sub

    ''' <summary>
    ''' Splits on the delimiter, or "," when none is set, and checks each item whose caption equals
    ''' a trimmed part; it never unchecks. If the first item matches, it is checked and the method
    ''' returns at once, so "None, A" checks only "None" when "None" is the first item.
    ''' </summary>
    Protected Sub UpdateCheckedItems(ByVal Values As String)
        isUpdatingCheckStates = True
        If Not String.IsNullOrEmpty(Values) Then
            Dim parts() As String = Split(Values, If(Not String.IsNullOrEmpty(m_Delimiter), m_Delimiter, ","))
            If parts.Length > 0 Then
                Dim Item As FlagCheckedListBoxItem
                Dim Value As String
                For i As Integer = 0 To Items.Count - 1
                    Item = TryCast(Items(i), FlagCheckedListBoxItem)
                    If Item IsNot Nothing Then
                        For Each Value In parts
                            Value = Value.Trim
                            If Items.IndexOf(Item) = 0 AndAlso (Value = Item.Caption) Then
                                SetItemChecked(i, True)
                                isUpdatingCheckStates = False
                                Return
                            ElseIf (Value = Item.Caption) Then
                                SetItemChecked(i, True)
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        End If
        isUpdatingCheckStates = False
    End Sub
    ''' <summary>
    ''' ORs the values of the checked items, e.g. checked 1 and 4 give 5; with nothing checked the
    ''' result is 0.
    ''' </summary>
    Public Function GetCurrentValue() As Integer
        Dim IValue As Integer = 0 : Dim Item As FlagCheckedListBoxItem
        For i As Integer = 0 To Items.Count - 1
            Item = TryCast(Items(i), FlagCheckedListBoxItem)
            If GetItemChecked(i) Then IValue = IValue Or Item.Value
        Next
        Return IValue
    End Function
    ''' <summary>
    ''' Joins the checked captions with " delimiter " or ", ". Checked "A" and "B" give "A, B, ",
    ''' which is trimmed to "A, B," and then to "A, B". CChar keeps only the delimiter's first
    ''' character for TrimEnd.
    ''' </summary>
    Public Function GetStringValue() As String
        Dim IValue As String = String.Empty : Dim Item As FlagCheckedListBoxItem
        For i As Integer = 0 To Items.Count - 1
            Item = TryCast(Items(i), FlagCheckedListBoxItem)
            If GetItemChecked(i) Then IValue &= Item.Caption & If(Not String.IsNullOrEmpty(m_Delimiter), " " & m_Delimiter & " ", ", ")
        Next
        If Not String.IsNullOrEmpty(IValue) Then
            IValue = IValue.Trim
            IValue = IValue.TrimEnd(CChar(If(Not String.IsNullOrEmpty(m_Delimiter), m_Delimiter, ",")))
            IValue = IValue.Trim
        End If
        Return IValue
    End Function

    ''' <summary>
    ''' Adds one item per enum name, skipping names in Filter. Names that share a value each get
    ''' their own item, e.g. ClockBorderStyles RoundFixedSingle and Style3D are both 1 Or 4 = 5.
    ''' </summary>
    Private Sub FillEnumMembers()
        If m_enumType IsNot Nothing AndAlso m_enumType.IsEnum Then
            Dim iValue As Integer
            Dim item As String
            Dim reg As Boolean
            Dim objValue As Object
            For Each item In [Enum].GetNames(EnumType)
                objValue = [Enum].Parse(EnumType, item)
                iValue = CInt(Convert.ChangeType(objValue, GetType(Integer)))
                reg = False
                If Filter IsNot Nothing AndAlso Filter.Count > 0 Then
                    If Filter.Contains(item) Then
                        reg = False
                    Else
                        reg = True
                    End If
                Else
                    reg = True
                End If
                If reg Then Add(iValue, item)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds the configured list first and then the parts of the value itself, so a stored entry
    ''' missing from the list still appears as an item.
    ''' </summary>
    Private Sub LoadStringList(ByVal Value As String)
        LoadValues(Me.m_List)
        LoadValues(Value)
    End Sub
    ''' <summary>
    ''' Each trimmed part that is neither filtered nor already a caption becomes a new item. Its
    ''' value is a counter that starts at 0 on every call. Every existing item must be a
    ''' FlagCheckedListBoxItem for the caption scan.
    ''' </summary>
    Private Sub LoadValues(ByVal Values As String)
        If Not String.IsNullOrEmpty(Values) Then
            Dim I As Integer = 0
            Dim parts() As String = Split(Values, If(Not String.IsNullOrEmpty(m_Delimiter), m_Delimiter, ","))
            If parts.Length > 0 Then
                Dim Ext As Boolean
                Dim Value As String
                Dim reg As Boolean
                Dim Item As FlagCheckedListBoxItem
                For Each Value In parts
                    Value = Value.Trim
                    reg = False
                    If Filter IsNot Nothing AndAlso Filter.Count > 0 Then
                        If Filter.Contains(Value) Then
                            reg = False
                        Else
                            reg = True
                        End If
                    Else
                        reg = True
                    End If
                    If reg Then
                        Ext = False
                        For Each Item In Me.Items
                            If Item.Caption = Value Then
                                Ext = True
                                Exit For
                            End If
                        Next
                        If Not Ext Then
                            Me.Add(I, Value)
                            I += 1
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub ApplyEnumValue()
        Dim IValue As Integer = CInt(Convert.ChangeType(m_enumValue, GetType(Integer)))
        UpdateCheckedItems(IValue)
    End Sub
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property EnumValue() As [Enum]
        Get
            ' Requires EnumType; the OR of the checked values is turned back into a value of that
            ' enum.
            Dim iValue As Object = [Enum].ToObject(EnumType, GetCurrentValue())
            Return DirectCast(iValue, [Enum])
        End Get
        Set(ByVal value As [Enum])
            ' The order matters: FillEnumMembers needs EnumType, and ApplyEnumValue needs the
            ' items to exist before it can check them.
            Me.Items.Clear()
            m_enumValue = value
            EnumType = value.GetType
            FillEnumMembers()
            ApplyEnumValue()
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property StringValue() As String
        Get
            Return GetStringValue()
        End Get
        Set(ByVal value As String)
            ' Rebuilds the items from the enum names, if EnumType is set, and from the list and
            ' the value, then checks the value's parts. Without a flags enum the ItemCheck rules
            ' still run for each check, so with Exclusive set only the last matching part stays
            ' checked.
            Me.Items.Clear()
            FillEnumMembers()
            LoadStringList(value)
            UpdateCheckedItems(value)
        End Set
    End Property
End Class
''' <summary>
''' Reuses one list box for every edit made through this editor instance.
''' </summary>
Public Class FlagEnumUIEditor
    Inherits UITypeEditor
    Private flagEnumCB As New FlagCheckedListBox
    Public Sub New()
        flagEnumCB.BorderStyle = BorderStyle.None
    End Sub
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, _
      ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If (context Is Nothing) OrElse (context.Instance Is Nothing) OrElse (provider Is Nothing) Then
            Return Nothing
        End If
        Dim editorService As IWindowsFormsEditorService = _
          DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If (editorService Is Nothing) Then
            Return Nothing
        End If
        ' The value is converted to the property's declared type, which must be an enum for
        ' DirectCast to succeed.
        Dim convertedValue As [Enum] = _
          DirectCast(Convert.ChangeType(value, context.PropertyDescriptor.PropertyType), [Enum])
        Dim ha As HeightAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(HeightAttribute)), HeightAttribute)
        ' The size is saved so that a HeightAttribute height applies only to this drop-down and is
        ' restored afterward.
        Dim Backup As Size = flagEnumCB.Size
        If ha IsNot Nothing Then
            flagEnumCB.Height = ha.Height
        End If
        flagEnumCB.EnumValue = convertedValue
        ' DropDownControl returns when the drop-down closes, so EnumValue then reflects the user's
        ' checks.
        editorService.DropDownControl(flagEnumCB)
        flagEnumCB.Size = Backup
        Return flagEnumCB.EnumValue
    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function
End Class
''' <summary>
''' Edits a string property: EnumTypeAttribute supplies enum names, and only if it is absent does
''' ListAttribute supply a delimited list and its delimiter.
''' </summary>
Public Class StringEnumUIEditor
    Inherits UITypeEditor
    Private flagEnumCB As New FlagCheckedListBox
    Public Sub New()
        flagEnumCB.BorderStyle = BorderStyle.None
    End Sub
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, _
      ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If (context Is Nothing) OrElse (context.Instance Is Nothing) OrElse (provider Is Nothing) Then
            Return Nothing
        End If
        Dim editorService As IWindowsFormsEditorService = _
          DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If (editorService Is Nothing) Then
            Return Nothing
        End If
        Dim convertedValue As String = _
          DirectCast(Convert.ChangeType(value, context.PropertyDescriptor.PropertyType), String)
        Dim eta As EnumTypeAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(EnumTypeAttribute)), EnumTypeAttribute)
        Dim la As ListAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(ListAttribute)), ListAttribute)
        Dim exc As ExclusiveAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(ExclusiveAttribute)), ExclusiveAttribute)
        Dim ha As HeightAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(HeightAttribute)), HeightAttribute)
        Dim Backup As Size = flagEnumCB.Size
        If eta IsNot Nothing Then
            flagEnumCB.EnumType = eta.Type
        ElseIf la IsNot Nothing Then
            flagEnumCB.List = la.List
            flagEnumCB.Delimiter = la.Delimiter
        End If
        If exc IsNot Nothing Then flagEnumCB.Exclusive = exc.Exclusive
        If ha IsNot Nothing Then flagEnumCB.Height = ha.Height
        flagEnumCB.StringValue = convertedValue
        editorService.DropDownControl(flagEnumCB)
        flagEnumCB.Size = Backup
        ' Returns the checked captions joined by the delimiter, not the original value.
        Return flagEnumCB.StringValue
    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function
End Class
''' <summary>
''' Names the enum whose member names StringEnumUIEditor offers for a string property.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class EnumTypeAttribute
    Inherits Attribute
    Private m_Type As Type
    Public ReadOnly Property Type() As Type
        Get
            Return m_Type
        End Get
    End Property

    Public Sub New(ByVal Type As Type)
        m_Type = Type
    End Sub
End Class
''' <summary>
''' Makes StringEnumUIEditor allow only one checked entry when the list is not a flags enum.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class ExclusiveAttribute
    Inherits Attribute
    Private m_Exclusive As Boolean
    Public ReadOnly Property Exclusive() As Boolean
        Get
            Return m_Exclusive
        End Get
    End Property

    Public Sub New(ByVal Exclusive As Boolean)
        m_Exclusive = Exclusive
    End Sub
End Class
''' <summary>
''' The delimiter defaults to "," when only the list is given.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class ListAttribute
    Inherits Attribute
    Private m_List As String
    Private m_Delimiter As String = ","
    Public ReadOnly Property List() As String
        Get
            Return m_List
        End Get
    End Property
    Public ReadOnly Property Delimiter() As String
        Get
            Return m_Delimiter
        End Get
    End Property

    Public Sub New(ByVal List As String)
        m_List = List
    End Sub
    Public Sub New(ByVal List As String, ByVal Delimiter As String)
        m_List = List
        m_Delimiter = Delimiter
    End Sub
End Class
''' <summary>
''' Height in pixels the drop-down list is given while editing the property.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class HeightAttribute
    Inherits Attribute
    Private m_Height As Integer
    Public ReadOnly Property Height() As Integer
        Get
            Return m_Height
        End Get
    End Property
    Public Sub New(ByVal Height As Integer)
        m_Height = Height
    End Sub
End Class
