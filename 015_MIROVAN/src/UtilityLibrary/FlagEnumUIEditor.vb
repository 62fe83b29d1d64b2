Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Namespace UtilityLibrary

''' <summary>
''' UITypeEditor for visually editing properties with [Flag] enum types.  This class should only be used
''' by making a reference to it in [EditorAttribute()] (See <see>EnumTypeAttribute</see>) in order to provide
''' a visual interface for flag enums.  Do not attempt to use this class in any other way.
''' </summary>
Public Class FlagEnumUIEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' Contains the control
    Private _listBox As FlagCheckedListBox

    Public Sub New()
        MyBase.New()
    End Sub

    ' Shows the UI for a type, and returns the new value of the type.
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
        ' If something is egregiously wrong, just return the original object
        If context Is Nothing OrElse context.Instance Is Nothing OrElse provider Is Nothing OrElse value Is Nothing Then
            ' Returning the incoming value leaves the property unchanged, so a Nothing value is
            ' never edited.
            Return value
        End If

        ' Get the editor display service
        Dim edSvc As IWindowsFormsEditorService = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

        ' If the editor display service could not be obtained, 
        ' then just return the original value
        If edSvc Is Nothing Then
            Return value
        End If

        ' Default to UInt32 if no enum type is set
        Dim enumType As Type = GetType(UInt32)
        Dim enumAttribute As Attribute = Nothing
        If context.PropertyDescriptor IsNot Nothing Then enumAttribute = context.PropertyDescriptor.Attributes(GetType(EnumTypeAttribute))
        If Not (enumAttribute Is Nothing) Then
            enumType = DirectCast(enumAttribute, EnumTypeAttribute).Type
        End If

        ' Build the listbox
        Me._listBox = New FlagCheckedListBox()
        ' Set the enum type
        Me._listBox.EnumType = enumType
        ' This must follow the EnumType assignment, since the setter checks items built for that
        ' type. TryCast yields Nothing for a non-enum value, which unchecks every non-zero item.
        Me._listBox.EnumValue = TryCast(value, [Enum])

        ' Drop down the editor
        edSvc.DropDownControl(Me._listBox)

        ' Returns the OR of the checked item values, typed as the enum.
        Return _listBox.EnumValue
    End Function

    ''' <summary>
    ''' Returns the editor type.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' DropDown makes the grid show an arrow that opens the list beneath the property.
        Return UITypeEditorEditStyle.DropDown
    End Function

End Class

''' <summary>
''' UITypeEditor for visually editing properties with [Flag] enum types
''' </summary>
Public Class StringEnumUIEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' Contains the control
    Private _listBox As FlagCheckedListBox

    Public Sub New()
        MyBase.New()
    End Sub

    ' Shows the UI for a type, and returns the new value of the type.
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
        ' If something is egregiously wrong, just return the original object
        If context Is Nothing OrElse context.Instance Is Nothing OrElse provider Is Nothing OrElse value Is Nothing Then
            Return value
        End If

        ' Get the editor display service
        Dim edSvc As IWindowsFormsEditorService = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

        ' If the editor display service could not be obtained, 
        ' then just return the original value
        If edSvc Is Nothing Then
            Return value
        End If


        ' Nothing here makes the EnumType setter clear the list without adding items.
        Dim enumType As Type = Nothing

        ' Get list contents attributes
        Dim aList As Attribute = Nothing
        If context.PropertyDescriptor IsNot Nothing Then aList = context.PropertyDescriptor.Attributes(GetType(ListAttribute))
        ' Empty defaults keep the Split call below from receiving Nothing when the property has no
        ' ListAttribute.
        Dim List As String = ""
        Dim Delimiter As String = ""

        ' The list is split on each character of Delimiter into the Shared Filter, which every
        ' FlagCheckedListBox uses until it is cleared.
        If aList IsNot Nothing Then
            ' Grab the list
            List = DirectCast(aList, ListAttribute).List

            ' Get the delimiter
            Delimiter = DirectCast(aList, ListAttribute).Delimiter
            enumType = Nothing
        End If

        ' Build the listbox
        Me._listBox = New FlagCheckedListBox()

        ' Insert filter
        FlagCheckedListBox.Filter = List.Split(Delimiter.ToCharArray())

        ' Set the enum type
        Me._listBox.EnumType = enumType


        ' Set the delimiter
        Me._listBox.Delimiter = Delimiter

        'Get the attribute on the property saying "exclusive"
        Dim exclusive As Boolean = False
        Dim HasExclusiveAttribute As Attribute = Nothing
        ' Without an ExclusiveAttribute, the control stays non-exclusive.
        If context.PropertyDescriptor IsNot Nothing Then HasExclusiveAttribute = context.PropertyDescriptor.Attributes(GetType(ExclusiveAttribute))

        ' If the attribute is found, grab the value
        If HasExclusiveAttribute IsNot Nothing Then exclusive = DirectCast(HasExclusiveAttribute, ExclusiveAttribute).Exclusive

        'If the property is exclusive, set the control to exclusive
        Me._listBox.Exclusive = exclusive

        ' Drop down the editor
        edSvc.DropDownControl(Me._listBox)


        ' Captions are joined with "|", not with the ListAttribute delimiter.
        Return Me._listBox.StringValue
    End Function

    ''' <summary>
    ''' Returns the editor type.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function

End Class

''' <summary> Used to denote the strong type of a property which is a flag.  To use, set the <b>EnumType</b> to the Type of the
''' Enum corresponding to that value.  For example:
''' <code>
''' [EditorAttribute(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))]
''' [EnumTypeAttribute(GetType(MyLibrary.FlagEnum))]
''' public FlagType MySpecialProperty { get { return myVal; } set { myVal = value; } }
''' </code></summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class EnumTypeAttribute
    Inherits Attribute

    ' Stores the type for the enum
    Private _type As Type

    ' Returns the value
    Public ReadOnly Property Type() As Type
        Get
            Return _type
        End Get
    End Property

    ' Constructor
    Public Sub New(ByVal enumType As Type)
        ' The type is stored as given; nothing checks that it is an enum.
        _type = enumType
    End Sub
End Class

''' <summary>Used to denote used on the property which is either only exclusive, or only inclusive.</summary>

<AttributeUsage(AttributeTargets.[Property])> _
Public Class ExclusiveAttribute
    Inherits Attribute

    ' Stores the exclusive flag
    Private _exclusive As Boolean

    ' Returns the value
    Public ReadOnly Property Exclusive() As Boolean
        Get
            Return _exclusive
        End Get
    End Property

    ' Constructor
    Public Sub New(ByVal i As Boolean)
        _exclusive = i
    End Sub
End Class

''' <summary>
''' Supplies the entries and the delimiter that StringEnumUIEditor splits into the list filter.
''' </summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class ListAttribute
    Inherits Attribute

    Private _list As String
    Private _delimiter As String

    Public ReadOnly Property List() As String
        Get
            Return _list
        End Get
    End Property

    Public ReadOnly Property Delimiter() As String
        Get
            Return _delimiter
        End Get
    End Property


    ' Constructor
    Public Sub New(ByVal s As String)
        ' The default delimiter is a comma. Each character of the delimiter separates entries, so
        ' ",;" splits "A,B;C" into A, B and C, and entries are not trimmed.
        Me.New(s, ",")
    End Sub

    ' Constructor
    Public Sub New(ByVal s As String, ByVal d As String)

        _list = s
        _delimiter = d

    End Sub

End Class

End Namespace
