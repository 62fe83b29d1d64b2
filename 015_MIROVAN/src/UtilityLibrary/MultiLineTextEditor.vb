' Declares editor-service helpers for Windows Forms property editing, a UITypeEditor subclass, a
' set of property-level attributes and a generic singleton holder. CollectionRunTimeEdit and
' MultiCollectionRunTimeEdit each implement IWindowsFormsEditorService, IServiceProvider and
' ITypeDescriptorContext. One instance of either can therefore be handed to a UITypeEditor's
' EditValue as both the context and the service provider. Each of those classes holds its dialog
' result and defaults in Shared fields, so every caller of that class reads and writes the same
' values. As written, most members return the default value of their result type.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Design

Namespace UtilityLibrary


#Region "UI"
   ''' <summary>
   ''' NotInheritable with a private constructor, so only members of this class can create an
   ''' instance that acts as context, provider and editor service together.
   ''' </summary>
   Public NotInheritable Class CollectionRunTimeEdit
      Implements IWindowsFormsEditorService, IServiceProvider, ITypeDescriptorContext

      ' Private constants
      Private Shared _DefaultSize As New Size(0, 0)
      ''' <summary>
      ''' Shared fields belong to the class, so every instance and every shared method sees the same
      ''' default name and the same zero-by-zero default size.
      ''' </summary>
      Private Shared _DefaultName As String = ""

      ' Private vars
      Private ReadOnly m_window As IWin32Window
      ''' <summary>
      ''' ReadOnly fields can only be assigned in their declaration or in the constructor; they keep
      ''' that value for the life of the instance.
      ''' </summary>
      Private ReadOnly m_value As Object
      Private ReadOnly m_propertyDescriptor As PropertyDescriptor
      ''' <summary>
      ''' A single shared result exists for the whole class, so two editors open at once would write
      ''' to the same field.
      ''' </summary>
      Private Shared m_dr As DialogResult
      ''' <summary>
      ''' Both accessor bodies are empty and m_dr is not used, so reading yields DialogResult.None
      ''' (0) and any assigned value is discarded.
      ''' </summary>
      Public Shared Property DialogResult() As DialogResult
         Get
         End Get
         Set(ByVal Value As DialogResult)
         End Set
      End Property

      ' Private methods
      Private Sub New(ByVal window As IWin32Window, ByVal value As Object, ByVal propertyDescriptor As PropertyDescriptor)
      End Sub

      ' Public
      Public Shared Function BaseNameFromType(ByVal Method As Type) As String
         ' Returns Nothing for every type passed in, so callers must handle a null string.
         Return Nothing
      End Function
      Public Shared Function BaseNameFromTypeName(ByVal Method As String) As String
         Return Nothing
      End Function

      ''' <summary>
      ''' An omitted size arrives as Size(0, 0), because Nothing for a structure is its default
      ''' value. With an empty body the call returns DialogResult.None.
      ''' </summary>
      Public Shared Function ShowEditor(ByVal window As IWin32Window, ByVal value As Object, ByVal propertyName As String, Optional ByVal baseName As String = "", Optional ByVal size As Size = Nothing, Optional ByVal expectedBaseType As Type = Nothing, Optional ByVal ReadOnlyCollection As Boolean = False) As DialogResult
      End Function

      ''' <summary>
      ''' Returns Nothing for every service type, including IWindowsFormsEditorService, so an editor
      ''' that asks this provider for that service receives Nothing.
      ''' </summary>
      Public Function GetService(ByVal serviceType As Type) As Object Implements System.IServiceProvider.GetService
      End Function
      ''' <summary>
      ''' Returns DialogResult.None without showing dialogForm.
      ''' </summary>
      Public Function ShowDialog(ByVal dialogForm As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
      End Function

      ''' <summary>
      ''' This is a Private explicit interface implementation, so it can only be reached through an
      ''' ITypeDescriptorContext reference. The getter yields Nothing.
      ''' </summary>
      Private ReadOnly Property Container As System.ComponentModel.IContainer Implements System.ComponentModel.ITypeDescriptorContext.Container
         Get
         End Get
      End Property

      Private ReadOnly Property Instance As Object Implements System.ComponentModel.ITypeDescriptorContext.Instance
         Get
         End Get
      End Property
      ''' <summary>
      ''' Does nothing, so no change notification is raised after an edit.
      ''' </summary>
      Private Sub OnComponentChanged() Implements System.ComponentModel.ITypeDescriptorContext.OnComponentChanged

      End Sub

      ''' <summary>
      ''' The empty body returns False, which under ITypeDescriptorContext tells the caller the
      ''' component may not be changed.
      ''' </summary>
      Private Function OnComponentChanging() As Boolean Implements System.ComponentModel.ITypeDescriptorContext.OnComponentChanging

      End Function
      Private ReadOnly Property PropertyDescriptor As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.ITypeDescriptorContext.PropertyDescriptor
         Get
         End Get
      End Property

      Public Sub CloseDropDown() Implements System.Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown

      End Sub

      ''' <summary>
      ''' The control is not displayed, and CloseDropDown has nothing to close.
      ''' </summary>
      Public Sub DropDownControl(ByVal control As System.Windows.Forms.Control) Implements System.Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl

      End Sub
   End Class

   ''' <summary>
   ''' Same shape as CollectionRunTimeEdit, plus an AddTypes parameter on ShowEditor. Shared fields
   ''' are per class, so this class's defaults and result are separate from the other class's.
   ''' </summary>
   Public NotInheritable Class MultiCollectionRunTimeEdit
      Implements IWindowsFormsEditorService, IServiceProvider, ITypeDescriptorContext

      ' Private constants
      Private Shared _DefaultSize As New Size(0, 0)
      Private Shared _DefaultName As String = ""

      ' Private vars
      Private ReadOnly m_window As IWin32Window
      Private ReadOnly m_value As Object
      Private ReadOnly m_propertyDescriptor As PropertyDescriptor
      Private Shared m_dr As DialogResult
      Public Shared Property DialogResult() As DialogResult
         Get
         End Get
         Set(ByVal Value As DialogResult)
         End Set
      End Property

      ' Private methods
      Private Sub New(ByVal window As IWin32Window, ByVal value As Object, ByVal propertyDescriptor As PropertyDescriptor)
      End Sub

      ' Public
      Public Shared Function BaseNameFromType(ByVal Method As Type) As String
         Return Nothing
      End Function
      Public Shared Function BaseNameFromTypeName(ByVal Method As String) As String
         Return Nothing
      End Function

      ''' <summary>
      ''' AddTypes defaults to Nothing rather than an empty array. Return Nothing on the
      ''' DialogResult enum yields DialogResult.None.
      ''' </summary>
      Public Shared Function ShowEditor(ByVal window As IWin32Window, ByVal value As Object, _
                                        ByVal propertyName As String, Optional ByVal baseName As String = "", _
                                        Optional ByVal size As Size = Nothing, Optional ByVal expectedBaseType As Type = Nothing, _
                                        Optional ByVal ReadOnlyCollection As Boolean = False, Optional ByVal AddTypes() As Type = Nothing) As DialogResult
         Return Nothing
      End Function

      Public Function GetService(ByVal serviceType As Type) As Object Implements System.IServiceProvider.GetService
         Return Nothing
      End Function
      ''' <summary>
      ''' Nothing converted to DialogResult is None (0), so callers never see OK or Cancel from this
      ''' method.
      ''' </summary>
      Public Function ShowDialog(ByVal dialogForm As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
         Return Nothing
      End Function

      Private ReadOnly Property Container As System.ComponentModel.IContainer Implements System.ComponentModel.ITypeDescriptorContext.Container
         Get
            Return Nothing
         End Get
      End Property

      Private ReadOnly Property Instance As Object Implements System.ComponentModel.ITypeDescriptorContext.Instance
         Get
            Return Nothing
         End Get
      End Property
      Private Sub OnComponentChanged() Implements System.ComponentModel.ITypeDescriptorContext.OnComponentChanged

      End Sub

      ''' <summary>
      ''' Returns False by default, meaning the change is refused.
      ''' </summary>
      Private Function OnComponentChanging() As Boolean Implements System.ComponentModel.ITypeDescriptorContext.OnComponentChanging

      End Function
      Private ReadOnly Property PropertyDescriptor As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.ITypeDescriptorContext.PropertyDescriptor
         Get
            Return Nothing
         End Get
      End Property

      Public Sub CloseDropDown() Implements System.Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown

      End Sub

      Public Sub DropDownControl(ByVal control As System.Windows.Forms.Control) Implements System.Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl

      End Sub
   End Class

   Public Class MultiLineTextEditor
      Inherits UITypeEditor

      ' Private vars
      Private m_windowsFormsEditorService As IWindowsFormsEditorService
      ''' <summary>
      ''' Starts at 0. Neither constructor assigns it, so it remains 0 for every instance.
      ''' </summary>
      Private m_WidthHeightRatio As Integer = 0

      ' Public
      Public Sub New()
      End Sub
      Public Sub New(ByVal ratio As Integer)
      End Sub

      ''' <summary>
      ''' Nothing for this enum is UITypeEditorEditStyle.None, so a property grid shows no editor
      ''' button for properties using this editor.
      ''' </summary>
      Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
         Return Nothing
      End Function

      ''' <summary>
      ''' Returns Nothing regardless of the value passed in, and the provider is not queried for
      ''' m_windowsFormsEditorService.
      ''' </summary>
      Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
         Return Nothing
      End Function
   End Class
#End Region ' UI

#Region "Attributes"
   ''' <summary>
   ''' Restricted by AttributeUsage to properties. MaxLength returns Nothing, which is 0 for
   ''' Integer, and the constructor does not store its argument.
   ''' </summary>
   <AttributeUsage(AttributeTargets.Property)> Public Class MaxLengthAttribute
      Inherits Attribute

      ' Private vars
      Private _maxLengthAttribute As Integer

      ' Public Methods
      Public ReadOnly Property MaxLength() As Integer
         Get
            Return Nothing
         End Get
      End Property
      Public Sub New(ByVal maxLength As Integer)
      End Sub
   End Class

   <AttributeUsage(AttributeTargets.Property)> Public Class UniqueAttribute
      Inherits Attribute
      ' Private vars
      Private _name As String

      ' Public methods
      Public Sub New()
         ' Name returns Nothing, so the parameterless constructor leaves _name as Nothing.
         _name = Me.Name
      End Sub
      Public Sub New(ByVal name As String)
         _name = name
      End Sub
      ''' <summary>
      ''' Returns Nothing even when the constructor was given a name.
      ''' </summary>
      Public ReadOnly Property Name() As String
         Get
            Return Nothing
         End Get
      End Property
   End Class

   ''' <summary>
   ''' The constructor ignores noCopy and the empty getter returns False, so NoCopy reads False in
   ''' every case.
   ''' </summary>
   <AttributeUsage(AttributeTargets.Property)> Public Class NoCopyAttribute
      Inherits Attribute
      ' Private vars
      Private _noCopy As Boolean
      ' Constructor
      Public Sub New(ByVal noCopy As Boolean)
      End Sub
      ' Property
      Public ReadOnly Property NoCopy() As Boolean
         Get
         End Get
      End Property
   End Class

   ''' <summary>
   ''' Same pattern as NoCopyAttribute: NoAdd always reads False.
   ''' </summary>
   <AttributeUsage(AttributeTargets.Property)> Public Class NoAddAttribute
      Inherits Attribute
      ' Private vars
      Private _noAdd As Boolean
      ' Constructor
      Public Sub New(ByVal noAdd As Boolean)
      End Sub
      ' Property
      Public ReadOnly Property NoAdd() As Boolean
         Get
         End Get
      End Property
   End Class

   <AttributeUsage(AttributeTargets.Property)> Public Class SizeAttribute
      Inherits Attribute
      ' Private vars
      Private _size As Size
      ''' <summary>
      ''' The empty getter yields Size(0, 0), whichever constructor was used.
      ''' </summary>
      Public ReadOnly Property Size() As Size
         Get
         End Get
      End Property

      ' Public methods
      Public Sub New()
      End Sub

      Public Sub New(ByVal width As Integer, ByVal height As Integer)
      End Sub
   End Class

   ''' <summary>
   ''' The constructors store text in _text, but Text returns Nothing, so readers see Nothing even
   ''' after Title("x").
   ''' </summary>
   <AttributeUsage(AttributeTargets.Property)> Public Class TitleAttribute
      Inherits Attribute

      ' Private vars
      Private _text As String

      ' Public methods
      Public Sub New()
         _text = ""
      End Sub
      Public Sub New(ByVal text As String)
         _text = text
      End Sub
      Public ReadOnly Property Text() As String
         Get
            Return Nothing
         End Get
      End Property
   End Class

   ''' <summary>
   ''' Same shape as TitleAttribute: _text is stored and Text returns Nothing.
   ''' </summary>
   <AttributeUsage(AttributeTargets.Property)> Public Class BaseNameAttribute
      Inherits Attribute
      ' Private vars
      Private _text As String

      ' Public methods
      Public Sub New()
         _text = ""
      End Sub
      Public Sub New(ByVal text As String)
         _text = text
      End Sub
      Public ReadOnly Property Text() As String
         Get
            Return Nothing
         End Get
      End Property
   End Class

   ''' <summary>
   ''' Same shape again: the constructor argument reaches _text only, and Text returns Nothing.
   ''' </summary>
   <AttributeUsage(AttributeTargets.Property)> Public Class ItemNameAttribute
      Inherits Attribute

      ' Private vars
      Private _text As String

      ' Public methods
      Public Sub New()
         _text = ""
      End Sub
      Public Sub New(ByVal text As String)
         _text = text
      End Sub

      Public ReadOnly Property Text() As String
         Get
            Return Nothing
         End Get
      End Property
   End Class

   <AttributeUsage(AttributeTargets.Property)> Public Class TypeAttribute
      Inherits Attribute

      ' Private vars
      Private _type As Type

      ' Public methods
      Public Sub New()
         ' Type.GetType(String) returns Nothing rather than throwing when no type has that exact
         ' name. Here it searches for a type literally called "_type".
         _type = Type.GetType("_type")
      End Sub
      Public Sub New(ByVal type As Type)
         _type = type
      End Sub
      ''' <summary>
      ''' Returns Nothing whichever constructor ran.
      ''' </summary>
      Public ReadOnly Property Type() As Type
         Get
            Return Nothing
         End Get
      End Property
   End Class
#End Region

   ''' <summary>
   ''' The T As Class constraint limits T to reference types, which is what allows Nothing as the
   ''' empty value.
   ''' </summary>
   Public Class Singleton(Of T As Class)

      ''' <summary>
      ''' A Shared field in a generic class exists once per closed type, so Singleton(Of A) and
      ''' Singleton(Of B) each hold their own _instance.
      ''' </summary>
      Private Shared _instance As T

      ''' <summary>
      ''' The getter returns Nothing and neither reads _instance nor calls CreateInstance.
      ''' </summary>
      Public Shared ReadOnly Property Instance() As T
         Get
            Return Nothing
         End Get
      End Property

      Private Shared Function CreateInstance() As T
         Return Nothing
      End Function
   End Class
End Namespace
