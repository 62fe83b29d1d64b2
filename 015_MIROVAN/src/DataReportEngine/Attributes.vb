' Defines a checked list box whose items pair an integer value with a caption, two property-grid
' editors that each hold one of those list boxes, and attributes that can be placed on properties
' only. The list box stores its settings in private fields that its getters return directly, while
' one Filter array is shared by every instance. The attributes carry the same kinds of setting as
' the list box's EnumType, Exclusive, List and Delimiter properties, plus a height.
Imports System.ComponentModel
Imports System.Drawing.Design

Imports MIROVAN.DrawingLibrary.Library

Namespace DataReportEngine

Partial Public Class FlagCheckedListBox

#Region "Static"

    ''' <summary>
    ''' Shared, so one array serves every FlagCheckedListBox at once; setting it from any instance
    ''' or from outside changes it for all of them.
    ''' </summary>
    Public Shared Filter As String()

#Region "ClearFilter"

    Public Shared Sub ClearFilter()
       
    End Sub

#End Region

#Region "HasFilter"

    Public Shared Function HasFilter() As Boolean
        
    End Function

#End Region

#End Region

#Region "New"

    ''' <summary>
    ''' InitializeComponent is the designer-generated setup routine of this partial class, called
    ''' before the instance is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "EnumType"

    ''' <summary>
    ''' Backing field for EnumType; the getter hands back exactly this reference.
    ''' </summary>
    Private m_EnumType As Type
    ''' <summary>
    ''' Backing field for EnumValue; [Enum] is bracketed because Enum is a Visual Basic keyword.
    ''' </summary>
    Private m_Enum As [Enum]
    Private m_List As String
    Private m_Delimiter As String
    Private m_Exclusive As Boolean
    ''' <summary>
    ''' Private flag that no property exposes.
    ''' </summary>
    Private m_IsUpdating As Boolean

    Public Property EnumType() As Type
        Get
            Return m_EnumType
        End Get
        Set(value As Type)
            
        End Set
    End Property

    Public Property List() As String
        Get
            Return m_List
        End Get
        Set(value As String)
            
        End Set
    End Property

    Public Property Delimiter() As String
        Get
            Return m_Delimiter
        End Get
        Set(value As String)
           
        End Set
    End Property

    Public Property Exclusive() As Boolean
        Get
            Return m_Exclusive
        End Get
        Set(value As Boolean)
           
        End Set
    End Property


    ''' <summary>
    ''' Takes the same value and caption pair as the FlagCheckedListBoxItem constructor, and returns
    ''' a FlagCheckedListBoxItem.
    ''' </summary>
    Public Function Add(e As Integer, p As String) As FlagCheckedListBoxItem
        
    End Function

    ''' <summary>
    ''' Please use Add(integer,string) because direct add of the item (itemCollection) without the
    ''' FlagCheckedListBoxItem will make the shared filter impossible to work
    ''' </summary>
    Public Function Add(ByVal e As FlagCheckedListBoxItem) As FlagCheckedListBoxItem
        
    End Function

#End Region

#Region "Updating ItemChecked Function"

#Region "OnItemCheck of the Parent"

    ''' <summary>
    ''' Overrides the base hook that runs when an item's check state is about to change;
    ''' ItemCheckEventArgs gives the item index plus the current and new CheckState.
    ''' </summary>
    Protected Overrides Sub OnItemCheck(e As ItemCheckEventArgs)
        
    End Sub

#End Region

#Region "UpdateCheckedItem"

    ''' <summary>
    ''' Integer-keyed overload of UpdateCheckedItems; the other overloads take an item with a
    ''' CheckState, or a string.
    ''' </summary>
    Protected Sub UpdateCheckedItems(e As Integer)
        
    End Sub

    ''' <summary>
    ''' CheckState can be Checked, Unchecked or Indeterminate, so callers pass one of these three
    ''' for the given item.
    ''' </summary>
    Protected Sub UpdateCheckedItems(e As FlagCheckedListBoxItem, p As CheckState)
        
    End Sub

    Protected Sub UpdateCheckedItems(e As String)
        
    End Sub


#End Region

#End Region

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' GetCurrentValue (Integer)
    '
    ' Purpose: Get the current integer value of the control.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function GetCurrentValue() As Integer
        
    End Function

    ''' <summary>
    ''' The StringValue getter calls this, so the string is produced on each read rather than kept
    ''' in a field.
    ''' </summary>
    Public Function GetStringValue() As String
        
    End Function

    Private Sub BuildListFromAttribute()
        
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' BuildListFromEnum(String)
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub BuildListFromEnum(listEnum As String)
        
    End Sub


    Private Sub BuildListFromString(listdelimiter As String)
       
    End Sub

    Private Sub ResetList()
        
    End Sub

    ''' <summary>
    ''' Hidden keeps the Windows Forms designer from writing this property into generated code, so a
    ''' value set at design time is not persisted through it.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property EnumValue() As [Enum]
        Get
            Return m_Enum
        End Get
        Set(value As [Enum])
           
        End Set
    End Property

    ''' <summary>
    ''' Also hidden from designer serialization; no backing field exists for it, and reading it goes
    ''' through GetStringValue.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property StringValue() As String
        Get
            Return Me.GetStringValue
        End Get
        Set(value As String)
            
        End Set
    End Property
End Class

''' <summary>
''' One entry of the list box: an integer value with its display caption.
''' </summary>
Public Class FlagCheckedListBoxItem
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Value
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_Value As Integer

    Public Property Value() As Integer
        Get
            Return m_Value
        End Get
        Set(value As Integer)
            
        End Set
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Caption
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_Caption As String

    Public Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(value As String)
           
        End Set
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' New
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    Public Sub New(e As Integer, p As String)
        
    End Sub

    Public ReadOnly Property IsFlag() As Boolean
        Get
            
        End Get
    End Property

    Public Function IsMemberFlag(e As FlagCheckedListBoxItem) As Boolean
        
    End Function


    ''' <summary>
    ''' List controls show an item by calling ToString, so the caption is the text the user sees.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_Caption
    End Function
End Class

''' <summary>
''' Property-grid editor: the grid calls GetEditStyle to pick how the editor opens, then EditValue
''' with the context, a service provider and the current value, and uses the returned object as the
''' new value.
''' </summary>
Public Class FlagEnumUIEditor
    Inherits UITypeEditor

#Region "Fields"

    ''' <summary>
    ''' Per-editor list box instance, not shared between editors.
    ''' </summary>
    Private listBox As FlagCheckedListBox

#End Region

#Region "GetEditStyle"

    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
        
    End Function

#End Region

#Region "EditValue"

    Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
        
    End Function

#End Region
End Class

''' <summary>
''' Same UITypeEditor shape as FlagEnumUIEditor, also holding a FlagCheckedListBox of its own.
''' </summary>
Public Class StringEnumUIEditor
    Inherits UITypeEditor

#Region "Fields"

    Private listBox As FlagCheckedListBox

#End Region

#Region "GetEditStyle"

    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
       
    End Function

#End Region

#Region "EditValue"

    Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
        
    End Function

#End Region
End Class

''' <summary>
''' AttributeUsage restricts this to properties; the Type it carries matches the list box's EnumType
''' setting.
''' </summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class EnumTypeAttribute
    Inherits Attribute

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Type
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private enumType As Type

    Public ReadOnly Property Type As Type
        Get
            
        End Get
    End Property

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' New()
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New(e As Type)
        
    End Sub
End Class

''' <summary>
''' Property-only attribute holding one Boolean, the same kind of value as the list box's Exclusive
''' property.
''' </summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class ExclusiveAttribute
    Inherits Attribute

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Exclusive
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private IsExclusive As Boolean

    Public ReadOnly Property Exclusive As Boolean
        Get
            
        End Get
    End Property

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' New(Boolean)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New(e As Boolean)
        
    End Sub
End Class

''' <summary>
''' Property-only attribute carrying a list string and a delimiter; the two constructors take the
''' list alone or the list together with a delimiter.
''' </summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class ListAttribute
    Inherits Attribute

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' List
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_List As String
    Private m_Delimiter As String


    Public ReadOnly Property List As String
        Get
            
        End Get
    End Property

    Public ReadOnly Property Delimiter As String
        Get
            
        End Get
    End Property

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' New(String) - Comma Separated List
    ' New(String,String) - Delimited List
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New(e As String)
        
    End Sub

    Public Sub New(e As String, p As String)
       
    End Sub
End Class


''' <summary>
''' Property-only attribute carrying one integer height.
''' </summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class HeightAttribute
    Inherits Attribute

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Height
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private IntHeight As Integer

    Public ReadOnly Property Height As Integer
        Get
            
        End Get
    End Property

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' New(Integer)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New(e As Integer)
        
    End Sub
End Class

End Namespace
