' Narrows which properties a PropertyGrid shows. Assigning SelectedObject wraps the object in a
' PropertyBagHandler, and RefreshProperties builds a filtered descriptor list from the name and
' attribute settings. The grid then receives the wrapper, which reports only that list while
' passing class name, converter, editor and event queries through to the real object. The filters
' are read only during that assignment, so they must be set before SelectedObject, or it must be
' assigned again. The same file defines the item type used by FlagCheckedListBox, two drop-down
' editors hosting that list box, and attributes carrying enum type, exclusivity, list and height
' settings.
Imports MIROVAN
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq
Imports System.Windows.Forms
Imports EnhControlsInternal

Namespace EnhControls

    ''' <summary>
    ''' Filtered property grid control.
    ''' </summary>
    Partial Public Class FilteredPropertyGrid
        Inherits PropertyGrid
        ''' <summary>
        ''' Working list rebuilt on every refresh and then handed to the wrapper as its
        ''' PropertiesView; its order is the order in which descriptors are reported to the grid.
        ''' </summary>
        Private m_properties As List(Of PropertyDescriptor)
        Private browsableAttributesValue As AttributeCollection
        Private hiddenAttributesValue As AttributeCollection
        Private browsablePropertiesValue() As String
        Private hiddenPropertiesValue() As String
        ''' <summary>
        ''' Wrapper around the current selection; Nothing when no object is selected, which both the
        ''' getter and RefreshProperties check.
        ''' </summary>
        Private m_wrapper As PropertyBagHandler

        ''' <summary>
        ''' Gets or sets the browsable attribute(s).
        ''' </summary>
        ''' <value>The browsable attributes.</value>
        Public Property BrowsableAttributes() As AttributeCollection
            Get
                Return Me.browsableAttributesValue
            End Get
            Set(value As AttributeCollection)
                Me.browsableAttributesValue = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the hidden attribute(s).
        ''' </summary>
        Public Property HiddenAttributes() As AttributeCollection
            Get
                Return Me.hiddenAttributesValue
            End Get
            Set(value As AttributeCollection)
                Me.hiddenAttributesValue = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the names of browsable properties.
        ''' </summary>
        Public Property BrowsableProperties() As String()
            Get
                Return Me.browsablePropertiesValue
            End Get
            Set(value As String())
                Me.browsablePropertiesValue = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the names of hidden properties.
        ''' </summary>
        Public Property HiddenProperties() As String()
            Get
                Return Me.hiddenPropertiesValue
            End Get
            Set(value As String())
                Me.hiddenPropertiesValue = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base property so callers get the real object back rather than the wrapper
        ''' the base grid actually holds; code that holds this control as a plain PropertyGrid
        ''' reaches the base property and sees the wrapper instead.
        ''' </summary>
        Public Shadows Property SelectedObject() As Object
            Get
                If m_wrapper Is Nothing Then
                    Return Nothing
                End If
                Return m_wrapper.SelectedObj
            End Get
            Set(value As Object)
                If value IsNot Nothing Then
                    ' A new wrapper is built on every assignment, even of the same object, and the
                    ' filters are applied immediately.
                    m_wrapper = New PropertyBagHandler(value)
                    Me.RefreshProperties()
                Else
                    ' Clearing the wrapper as well keeps the getter from returning the previous
                    ' object.
                    m_wrapper = Nothing
                    MyBase.SelectedObject = Nothing
                End If
            End Set
        End Property


        ''' <summary>
        ''' Steps run in a fixed order and later ones win: every property is loaded first unless
        ''' BrowsableProperties is set, in which case only the named properties are added. The
        ''' hidden-attribute pass runs last and overrides all others.
        ''' </summary>
        Private Sub RefreshProperties()
            ' Guard for a refresh attempted before any object is selected.
            If m_wrapper Is Nothing Then
                Return
            End If

            ' Starting from a fresh list means nothing carries over from a previous object or
            ' filter setting. Without a name whitelist, every property is the starting point; with
            ' one, the list starts empty and only the named properties are added.
            m_properties = New List(Of PropertyDescriptor)()
            If Me.BrowsableProperties Is Nothing Then
                LoadAllProperties()
            End If

            If Me.BrowsableProperties IsNot Nothing Then
                For Each p As String In Me.BrowsableProperties
                    ' The name lookup gives Nothing for names the object does not have, and those
                    ' names are skipped rather than raising an error.
                    Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(m_wrapper.SelectedObj)(p)
                    If prop IsNot Nothing Then
                        AppendProperty(prop)
                    End If
                Next
            End If

            ' Hidden names run before the attribute passes, so a property removed here comes back
            ' if it carries one of the BrowsableAttributes. For example, hiding Text while
            ' BrowsableAttributes holds the Category attribute that Text carries leaves Text
            ' visible.
            If Me.HiddenProperties IsNot Nothing Then
                For Each p As String In Me.HiddenProperties
                    Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(m_wrapper.SelectedObj)(p)
                    If prop IsNot Nothing Then
                        RemoveProperty(prop)
                    End If
                Next
            End If

            ' Attribute matches are added even when a name whitelist is set, so this pass can
            ' widen a list that BrowsableProperties narrowed.
            If Me.BrowsableAttributes IsNot Nothing Then
                For Each a As Attribute In Me.BrowsableAttributes
                    AppendPropertiesByAttribute(a)
                Next
            End If

            ' Last pass, so a matching property is removed whatever the earlier steps added.
            If Me.HiddenAttributes IsNot Nothing Then
                For Each a As Attribute In Me.HiddenAttributes
                    RemovePropertiesByAttribute(a)
                Next
            End If

            ' The wrapper must hold the finished list before the base grid receives it, because
            ' the grid asks the wrapper for its properties when the object is set.
            m_wrapper.PropertiesView = m_properties
            MyBase.SelectedObject = m_wrapper
        End Sub

        Private Sub LoadAllProperties()
            ' Takes the descriptors as TypeDescriptor reports them for the object, including any
            ' custom descriptor it supplies, and keeps their reported order.
            Dim props = TypeDescriptor.GetProperties(m_wrapper.SelectedObj)
            For Each prop As PropertyDescriptor In props
                m_properties.Add(prop)
            Next
        End Sub

        Private Sub AppendPropertiesByAttribute(attribute As Attribute)
            Dim prop As PropertyDescriptor
            For Each prop In TypeDescriptor.GetProperties(m_wrapper.SelectedObj)
                ' AttributeCollection.Contains compares with Equals and treats a missing attribute
                ' type as that type's default value. As a result, BrowsableAttribute.Yes also
                ' matches properties that carry no Browsable attribute at all.
                If prop.Attributes.Contains(attribute) Then
                    AppendProperty(prop)
                End If
            Next
        End Sub

        Private Sub RemovePropertiesByAttribute(attribute As Attribute)
            Dim prop As PropertyDescriptor
            For Each prop In TypeDescriptor.GetProperties(m_wrapper.SelectedObj)
                If prop.Attributes.Contains(attribute) Then
                    RemoveProperty(prop)
                End If
            Next
        End Sub

        Private Sub AppendProperty(prop As PropertyDescriptor)
            ' Skips descriptors already present, so overlapping name and attribute passes never
            ' produce duplicate grid rows.
            If Not m_properties.Contains(prop) Then
                m_properties.Add(prop)
            End If
        End Sub

        Private Sub RemoveProperty(prop As PropertyDescriptor)
            ' Removing a descriptor that was never added is simply skipped, so hidden names
            ' outside the list are harmless.
            If m_properties.Contains(prop) Then
                m_properties.Remove(prop)
            End If
        End Sub
    End Class
End Namespace

Namespace Global.EnhControlsInternal
    ''' <summary>
    ''' Property bag object handler.
    ''' </summary>
    Friend Class PropertyBagHandler
        Implements ICustomTypeDescriptor
        ''' <summary>
        ''' The real object; every delegated query and every value read or write goes to it.
        ''' </summary>
        Private m_SelectedObj As Object
        Private m_PropertiesView As List(Of PropertyDescriptor)

        ''' <summary>
        ''' The view list stays Nothing until FilteredPropertyGrid assigns it, so GetProperties must
        ''' not be called before then.
        ''' </summary>
        Friend Sub New(selectedobjValue As Object)
            SelectedObj = selectedobjValue
        End Sub

        Public Property SelectedObj() As Object
            Get
                Return m_SelectedObj
            End Get
            Set(value As Object)
                m_SelectedObj = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the grid's working list itself rather than a copy, so GetProperties reflects that
        ''' list as it stands when called.
        ''' </summary>
        Public Property PropertiesView() As List(Of PropertyDescriptor)
            Get
                Return m_PropertiesView
            End Get
            Set(value As List(Of PropertyDescriptor))
                m_PropertiesView = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute filter argument is ignored and the grid gets exactly the filtered list, so
        ''' a descriptor marked Browsable(False) still appears if it is in the view.
        ''' </summary>
        Public Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return New PropertyDescriptorCollection(PropertiesView.ToArray())
        End Function

        Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
            ' An empty collection: the wrapper reports no class-level attributes of its own.
            Return New AttributeCollection(Nothing)
        End Function

        Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
            ' Passing True makes TypeDescriptor bypass the object's own ICustomTypeDescriptor, if
            ' it has one, and describe its type directly; the delegations below do the same.
            Return TypeDescriptor.GetClassName(SelectedObj, True)
        End Function

        Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
            Return TypeDescriptor.GetComponentName(SelectedObj, True)
        End Function

        Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
            Return TypeDescriptor.GetConverter(SelectedObj, True)
        End Function

        Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
            Return TypeDescriptor.GetDefaultEvent(SelectedObj, True)
        End Function

        Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
            Return TypeDescriptor.GetDefaultProperty(SelectedObj, True)
        End Function

        Public Function GetEditor(editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
            Return TypeDescriptor.GetEditor(SelectedObj, editorBaseType, True)
        End Function

        Public Function GetEvents(attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(SelectedObj, attributes, True)
        End Function

        ''' <summary>
        ''' Returning the real object rather than the wrapper makes the grid read and write values
        ''' on it, which matches the descriptors because they belong to its type.
        ''' </summary>
        Public Function GetPropertyOwner(pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
            Return SelectedObj
        End Function

        Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(SelectedObj, True)
        End Function

        Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return New PropertyDescriptorCollection(PropertiesView.ToArray())
        End Function
    End Class
End Namespace

Namespace EnhControls

    ''' <summary>
    ''' One entry of FlagCheckedListBox: an integer flag value paired with the caption shown in the
    ''' list and used for string matching.
    ''' </summary>
    Public Class FlagCheckedListBoxItem
        Private _value As Integer
        Private _caption As String

        Public Sub New(val As Integer, name As String)
            Value = val
            Caption = name
        End Sub

        Public Property Value() As Integer
            Get
                Return _value
            End Get
            Set(Value As Integer)
                _value = Value
            End Set
        End Property

        Public Property Caption() As String
            Get
                Return _caption
            End Get
            Set(Value As String)
                _caption = Value
            End Set
        End Property

        Public ReadOnly Property IsFlag() As Boolean
            Get
                ' Power-of-two test, since clearing the lowest set bit leaves zero only when
                ' exactly one bit is set. For example, 8 And 7 = 0 gives True, 6 And 5 = 4 gives
                ' False, and zero or negative values are excluded first.
                If Value > 0 AndAlso (Value And (Value - 1)) = 0 Then Return True
                Return False
            End Get
        End Property

        Public Function IsMemberFlag(flag As FlagCheckedListBoxItem) As Boolean
            ' True when every bit of this item is also set in flag's value. For this item 2 and
            ' flag 3, 2 And 3 = 2 gives True, while this item 3 and flag 2 gives False. A
            ' zero-valued item never counts as a member.
            If Value = 0 Then Return False
            Return ((Value And flag.Value) = Value)
        End Function

        ''' <summary>
        ''' The caption is both the displayed text and what FlagCheckedListBox matches and joins as
        ''' strings.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class
End Namespace

Namespace EnhControls

    ''' <summary>
    ''' Shows FlagCheckedListBox as an UIEditor control.
    ''' </summary>
    Public Class FlagEnumUIEditor
        Inherits System.Drawing.Design.UITypeEditor
        ''' <summary>
        ''' A new list box is created on each EditValue call; this field only keeps the latest one.
        ''' </summary>
        Private m_listBox As FlagCheckedListBox

        Sub New()

        End Sub

        Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, rawValue As Object) As Object
            Dim editSvc As System.Windows.Forms.Design.IWindowsFormsEditorService

            m_listBox = New FlagCheckedListBox
            ' The list box takes the runtime type of the edited value as its enum type and starts
            ' from that value.
            Dim t As System.Type = rawValue.[GetType]()
            m_listBox.EnumType = t
            m_listBox.EnumValue = CType(rawValue, [Enum])

            ' Without a provider or an editor service, no drop-down is shown and the incoming
            ' value is returned unchanged.
            If provider IsNot Nothing Then
                editSvc =
                DirectCast(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),
                           System.Windows.Forms.Design.IWindowsFormsEditorService)

                ' DropDownControl returns only when the drop-down closes, so the value read
                ' afterwards is whatever the list box holds at that point.
                If editSvc IsNot Nothing Then editSvc.DropDownControl(m_listBox)
            End If

            Return m_listBox.EnumValue
        End Function

        Overrides Function GetEditStyle(context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            ' DropDown style makes the grid show an arrow button that opens the list under the
            ' property row.
            Return Drawing.Design.UITypeEditorEditStyle.DropDown
        End Function
    End Class

    Public Class StringEnumUIEditor
        Inherits System.Drawing.Design.UITypeEditor
        Private m_listBox As FlagCheckedListBox

        Sub New()

        End Sub

        Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, rawValue As Object) As Object
            Dim editSvc As System.Windows.Forms.Design.IWindowsFormsEditorService

            m_listBox = New FlagCheckedListBox
            Dim t As System.Type = rawValue.[GetType]()
            m_listBox.EnumType = t
            ' String variant: the raw value is stored as the list box's StringValue, and that
            ' string is what comes back after the drop-down.
            m_listBox.StringValue = CStr(rawValue)

            If provider IsNot Nothing Then
                editSvc =
                DirectCast(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),
                           System.Windows.Forms.Design.IWindowsFormsEditorService)

                If editSvc IsNot Nothing Then editSvc.DropDownControl(m_listBox)
            End If

            Return m_listBox.StringValue
        End Function

        Overrides Function GetEditStyle(context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Drawing.Design.UITypeEditorEditStyle.DropDown
        End Function

    End Class

    ''' <summary>
    ''' EnumTypeAttribute applied to an Enum property.
    ''' Sets the EnumType property in FlagCheckedListBox control.
    ''' </summary>
    <System.AttributeUsage(AttributeTargets.Property)> _
    Public Class EnumTypeAttribute
        Inherits Attribute
        ''' <summary>
        ''' Given at construction and exposed read-only, so it is fixed once the attribute is built.
        ''' </summary>
        Private m_enumType As Type
        Public ReadOnly Property Type() As Type
            Get
                Return m_enumType
            End Get
        End Property

        Public Sub New(t As Type)
            m_enumType = t
        End Sub
    End Class

    ''' <summary>
    ''' ExclusiveAttribute applied to a property.
    ''' Sets the Exclusive property in FlagCheckedListBox control.
    ''' </summary>
    <System.AttributeUsage(AttributeTargets.Property)> _
    Public Class ExclusiveAttribute
        Inherits Attribute
        Private m_exclusive As Boolean
        Public ReadOnly Property Exclusive() As Boolean
            Get
                Return m_exclusive
            End Get
        End Property

        Public Sub New(e As Boolean)
            m_exclusive = e
        End Sub
    End Class

    ''' <summary>
    ''' ListAttribute is applied to a string property.
    ''' Sets the List and Delimiter properties in FlagCheckedListBox control.
    ''' </summary>
    <System.AttributeUsage(AttributeTargets.Property)> _
    Public Class ListAttribute
        Inherits Attribute
        Private m_list As String
        Private m_delimiter As String

        Public ReadOnly Property List() As String
            Get
                Return m_list
            End Get
        End Property

        Public ReadOnly Property Delimiter() As String
            Get
                Return m_delimiter
            End Get
        End Property

        ''' <summary>
        ''' The single-argument form uses a comma as the delimiter.
        ''' </summary>
        Public Sub New(l As String)
            m_list = l
            m_delimiter = ","
        End Sub

        Public Sub New(l As String, d As String)
            m_list = l
            m_delimiter = d
        End Sub

    End Class

    ''' <summary>
    ''' Carries one fixed integer height given at construction; like the other attributes here, it
    ''' can only be applied to properties.
    ''' </summary>
    <System.AttributeUsage(AttributeTargets.Property)> _
    Public Class HeightAttribute
        Inherits Attribute


        Private m_height As Integer
        Public ReadOnly Property Height() As Integer
            Get
                Return m_height
            End Get
        End Property

        Public Sub New(item As Integer)
            m_height = item
        End Sub

    End Class
End Namespace
