' Lets a collection-editing form run outside any designer by having a small object stand in for
' the services a property grid normally supplies. ShowEditor builds a frmCollection, passes it the
' title, the value, the optional size and type settings, attaches the editor object as its
' EditorService, and shows it modally over the owner window, returning the dialog result. The
' editor object answers GetService only for ITypeDescriptorContext and exposes the edited value as
' the context Instance. The rest of the file holds a drop-down multi-line text editor and property
' attributes that carry settings such as a length, size, title, names, flags or a type.
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.Drawing.Design

Namespace ContentConvertor

Public Class PrinterSelectionConverter
    Inherits StringConverter
    ''' <summary>
    ''' Returning True tells a property grid that a list of standard values exists, so the property
    ''' is offered as a drop-down.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returning True marks the standard values as exclusive, so the grid offers a list instead of
    ''' a free-text box.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return Nothing
    End Function
End Class

''' <summary>
''' The constructor is private, so instances come only from ShowEditor; each one serves a single
''' dialog and keeps its owner window and edited object.
''' </summary>
Public NotInheritable Class CollectionRunTimeEdit
    Implements IWindowsFormsEditorService, IServiceProvider, ITypeDescriptorContext

    Private Shared gap As New Size(6, 6)
    Private Shared RegistryBaseKey As String = ""

    ''' <summary>
    ''' Passed to Form.ShowDialog so the dialog is modal over this window.
    ''' </summary>
    Private ReadOnly _owner As IWin32Window
    Private ReadOnly _value As Object
    Private ReadOnly _propDesc As PropertyDescriptor

    Private Shared dr As DialogResult

    ''' <summary>
    ''' Backed by a shared field, so one value serves every CollectionRunTimeEdit; ShowEditor
    ''' neither reads nor writes it and returns the form's result directly.
    ''' </summary>
    Public Shared Property DialogResult() As DialogResult
        Get
            Return dr
        End Get
        Set(ByVal value As DialogResult)
            dr = value
        End Set
    End Property

    Private Sub New(ByVal owner As IWin32Window, ByVal value As Object, ByVal propDesc As PropertyDescriptor)
        Me._owner = owner
        Me._value = value
        Me._propDesc = propDesc
    End Sub


    ''' <summary>
    ''' Works on the text of Type.ToString, which writes a nested type with "+" before its own name
    ''' and a generic type with its arity and bracketed arguments, e.g.
    ''' System.Collections.Generic.List`1[System.Int32].
    ''' </summary>
    Public Shared Function BaseNameFromType(ByVal p As Type) As String
        Return p.ToString.CompareEndSaveEx(".")
    End Function

    Public Shared Function BaseNameFromTypeName(ByVal p As String) As String
        Return p.CompareEndSaveEx(".")
    End Function


    ''' <summary>
    ''' Title, TypeToEdit and Text are set before R_O_Keys receives the value, and the editor
    ''' service is attached before the form is shown; the result is whatever the form's ShowDialog
    ''' reports.
    ''' </summary>
    Public Shared Function ShowEditor(ByVal owner As IWin32Window, ByVal value As Object, ByVal formTitle As String,
                                      Optional ByVal RegistryBaseKey As String = "", Optional formsize As Size = Nothing,
                                      Optional ByVal AddSelf As Type = Nothing, Optional ByVal CloseOnMouseLeave As Boolean = False) As DialogResult
        Dim form As New frmCollection
        form.Title = formTitle
        form.TypeToEdit = AddSelf
        form.Text = formTitle
        ' The RegistryBaseKey used here is the parameter, which shadows the shared field of the
        ' same name.
        form.R_O_Keys(value, RegistryBaseKey)


        Dim fed As New CollectionRunTimeEdit(owner, value, Nothing)
        form.EditorService = fed
        ' itemType gets the same type as TypeToEdit, i.e. AddSelf, which is Nothing when the
        ' caller omits it.
        form.itemType = form.TypeToEdit
        form.CloseOnMouseLeave = CloseOnMouseLeave
        ' Nothing for a Size structure is Size.Empty, so an omitted formsize and an explicit New
        ' Size(0, 0) both keep the form's own size; any other size, e.g. 400 by 300, replaces it.
        If formsize <> Nothing Then
            form.Size = formsize
        End If
        Return fed.ShowDialog(form)
    End Function

    ''' <summary>
    ''' Only ITypeDescriptorContext resolves, to this same object; every other request, including
    ''' IWindowsFormsEditorService, yields Nothing, so MultiLineTextEditor.EditValue given this
    ''' provider returns its value unchanged.
    ''' </summary>
    Public Overloads Function GetService(ByVal service As Type) As Object Implements IServiceProvider.GetService
        If service Is GetType(ITypeDescriptorContext) Then
            Return Me
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Form.ShowDialog blocks until the form closes and hands back its DialogResult.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal dialog As Form) As System.Windows.Forms.DialogResult Implements IWindowsFormsEditorService.ShowDialog
        Return dialog.ShowDialog(Me._owner)
    End Function

    Private ReadOnly Property Container() As IContainer Implements ITypeDescriptorContext.Container
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The object passed to ShowEditor is what converters and editors see as the context instance.
    ''' </summary>
    Private ReadOnly Property Instance() As Object Implements ITypeDescriptorContext.Instance
        Get
            Return Me._value
        End Get
    End Property

    Private Sub OnComponentChanged() Implements ITypeDescriptorContext.OnComponentChanged
    End Sub

    ''' <summary>
    ''' Any caller asking to change the component is always allowed, and OnComponentChanged above
    ''' sends no notification anywhere.
    ''' </summary>
    Private Function OnComponentChanging() As Boolean Implements ITypeDescriptorContext.OnComponentChanging
        Return True
    End Function

    ''' <summary>
    ''' ShowEditor always constructs this class with Nothing here, so this is Nothing.
    ''' </summary>
    Private ReadOnly Property PropertyDescriptor() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.ITypeDescriptorContext.PropertyDescriptor
        Get
            Return Me._propDesc
        End Get
    End Property

    ''' <summary>
    ''' With this service a drop-down request shows nothing and returns at once.
    ''' </summary>
    Public Sub CloseDropDown() Implements System.Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown

    End Sub

    Public Sub DropDownControl(ByVal control As System.Windows.Forms.Control) Implements System.Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl

    End Sub
End Class

''' <summary>
''' Same service role as CollectionRunTimeEdit, but ShowEditor also sets Multi to True and passes
''' AddNewTypes, and it does not set itemType.
''' </summary>
Public NotInheritable Class MultiCollectionRunTimeEdit
    Implements IWindowsFormsEditorService, IServiceProvider, ITypeDescriptorContext

    Private Shared gap As New Size(6, 6)
    Private Shared RegistryBaseKey As String = ""

    Private ReadOnly _owner As IWin32Window
    Private ReadOnly _value As Object
    Private ReadOnly _propDesc As PropertyDescriptor

    Private Shared dr As DialogResult

    Public Shared Property DialogResult() As DialogResult
        Get
            Return dr
        End Get
        Set(ByVal value As DialogResult)
            dr = value
        End Set
    End Property

    Private Sub New(ByVal owner As IWin32Window, ByVal value As Object, ByVal propDesc As PropertyDescriptor)
        Me._owner = owner
        Me._value = value
        Me._propDesc = propDesc
    End Sub


    Public Shared Function BaseNameFromType(ByVal p As Type) As String
        Return p.ToString.CompareEndSaveEx(".")
    End Function

    Public Shared Function BaseNameFromTypeName(ByVal p As String) As String
        Return p.CompareEndSaveEx(".")
    End Function


    ''' <summary>
    ''' AddNewTypes is handed to the form before anything else; when omitted the form receives
    ''' Nothing.
    ''' </summary>
    Public Shared Function ShowEditor(ByVal owner As IWin32Window, ByVal value As Object, ByVal formTitle As String, Optional ByVal RegistryBaseKey As String = "", Optional ByVal formsize As Size = Nothing, Optional ByVal AddSelf As Type = Nothing, Optional ByVal CloseOnMouseLeave As Boolean = False, Optional ByVal AddNewTypes As Type() = Nothing) As DialogResult
        Dim form As New frmCollection
        form.AddNewTypes = AddNewTypes
        form.Title = formTitle
        form.TypeToEdit = AddSelf
        form.Text = formTitle
        form.Multi = True
        form.R_O_Keys(value, RegistryBaseKey)


        Dim fed As New MultiCollectionRunTimeEdit(owner, value, Nothing)
        form.EditorService = fed
        form.CloseOnMouseLeave = CloseOnMouseLeave

        ' As in the single editor, a formsize of Size.Empty leaves the form's own size in place.
        If formsize <> Nothing Then
            form.Size = formsize
        End If
        Return fed.ShowDialog(form)
    End Function


    Public Overloads Function GetService(ByVal service As Type) As Object Implements IServiceProvider.GetService
        If service Is GetType(ITypeDescriptorContext) Then
            Return Me
        End If
        Return Nothing
    End Function

    Public Overloads Function ShowDialog(ByVal dialog As Form) As System.Windows.Forms.DialogResult Implements IWindowsFormsEditorService.ShowDialog
        Return dialog.ShowDialog(Me._owner)
    End Function

    Private ReadOnly Property Container() As IContainer Implements ITypeDescriptorContext.Container
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Instance() As Object Implements ITypeDescriptorContext.Instance
        Get
            Return Me._value
        End Get
    End Property

    Private Sub OnComponentChanged() Implements ITypeDescriptorContext.OnComponentChanged
    End Sub

    Private Function OnComponentChanging() As Boolean Implements ITypeDescriptorContext.OnComponentChanging
        Return True
    End Function

    Private ReadOnly Property PropertyDescriptor() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.ITypeDescriptorContext.PropertyDescriptor
        Get
            Return Me._propDesc
        End Get
    End Property

    Public Sub CloseDropDown() Implements System.Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown

    End Sub

    Public Sub DropDownControl(ByVal control As System.Windows.Forms.Control) Implements System.Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl

    End Sub
End Class

''' <summary>
''' Edits a string property in a multi-line TextBox shown as a drop-down under the grid cell.
''' </summary>
Public Class MultiLineTextEditor
    Inherits UITypeEditor

    Private iWindowsFormsEditorService As IWindowsFormsEditorService

    Private LinesToUse As Integer

    Public Sub New()
        Me.LinesToUse = 1
    End Sub

    Public Sub New(ByVal initialNoOfLines As Integer)
        Me.LinesToUse = initialNoOfLines
    End Sub

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function

    ''' <summary>
    ''' Without a provider, or when the provider has no IWindowsFormsEditorService, the original
    ''' value comes back untouched; otherwise the TextBox text is read after DropDownControl returns
    ''' and becomes the new value.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If (provider IsNot Nothing) Then
            Me.iWindowsFormsEditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If (Me.iWindowsFormsEditorService IsNot Nothing) Then
                'Create our textbox
                Dim textBox As TextBox = New TextBox()
                ' set to behave like a multi line editor
                textBox.AcceptsReturn = True
                ' AcceptsReturn and AcceptsTab keep Enter and Tab inside the box, so they insert
                ' text instead of moving focus.
                textBox.AcceptsTab = True
                textBox.Multiline = True
                textBox.ScrollBars = ScrollBars.Vertical
                textBox.WordWrap = True
                ' A Nothing value converts to Nothing, which the TextBox shows as an empty box.
                textBox.Text = CStr(value)
                ' Display and manage the textbox within an IWindowsFormsEditorService.
                Me.iWindowsFormsEditorService.DropDownControl(textBox)
                ' return the modified value
                Return textBox.Text
            End If
        End If
        Return value
    End Function
End Class

''' <summary>
''' Applies only to properties and carries a single length number set at construction.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class MaxLengthAttribute
    Inherits Attribute

    Private iMaxLength As Integer
    Public Sub New(ByVal initialMaxLength As Integer)
        Me.iMaxLength = initialMaxLength
    End Sub

    Public ReadOnly Property MaxLength() As Integer
        Get
            Return Me.iMaxLength
        End Get
    End Property
End Class

''' <summary>
''' The parameterless form uses the name "Default", so every property marked without a name carries
''' that same name.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class UniqueAttribute
    Inherits Attribute

    Private iName As String

    Public Sub New()
        Me.iName = "Default"
    End Sub

    Public Sub New(ByVal initialName As String)
        Me.iName = initialName
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return Me.iName
        End Get
    End Property
End Class

''' <summary>
''' Carries one Boolean set at construction; the attribute itself does no copying.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class NoCopyAttribute

    Inherits Attribute

    Private sc As Boolean

    Public Sub New(ByVal NoCopy As Boolean)
        sc = NoCopy
    End Sub

    Public ReadOnly Property NoCopy() As Boolean
        Get
            Return sc
        End Get
    End Property
End Class

''' <summary>
''' Carries one Boolean set at construction and read back through NoAdd.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class NoAddAttribute

    Inherits Attribute

    Private sc As Boolean

    Public Sub New(ByVal NoAdd As Boolean)
        sc = NoAdd
    End Sub

    Public ReadOnly Property NoAdd() As Boolean
        Get
            Return sc
        End Get
    End Property
End Class

''' <summary>
''' The parameterless form gives 300 by 300; the two-argument form builds the Size from x as width
''' and y as height.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class SizeAttribute
    Inherits Attribute

    Private sz As Size

    Public Sub New()
        sz = New Size(300, 300)
    End Sub

    Public ReadOnly Property Size() As Size
        Get
            Return sz
        End Get
    End Property

    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        sz = New Size(x, y)
    End Sub
End Class

''' <summary>
''' The parameterless form leaves Text as Nothing.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class TitleAttribute
    Inherits Attribute

    Private iText As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal initialText As String)
        Me.iText = initialText
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return Me.iText
        End Get
    End Property
End Class

''' <summary>
''' Like TitleAttribute, the parameterless form leaves Text as Nothing.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class BaseNameAttribute
    Inherits Attribute

    Private iText As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal initialText As String)
        Me.iText = initialText
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return Me.iText
        End Get
    End Property
End Class

''' <summary>
''' Carries one text set at construction; the parameterless form leaves it Nothing.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class ItemNameAttribute
    Inherits Attribute

    Private iText As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal initialText As String)
        Me.iText = initialText
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return Me.iText
        End Get
    End Property
End Class

''' <summary>
''' The parameterless form leaves Type as Nothing.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class TypeAttribute
    Inherits Attribute

    Private iType As Type

    Public Sub New()

    End Sub

    Public Sub New(ByVal initialType As Type)
        Me.iType = initialType
    End Sub

    Public ReadOnly Property Type() As Type
        Get
            Return Me.iType
        End Get
    End Property
End Class


''' <summary>
''' Shared fields of a generic class are separate for each type argument, so Singleton(Of A) and
''' Singleton(Of B) each hold their own _instance.
''' </summary>
Public Class Singleton(Of T As Class)

    Private Shared _instance As T
    Public Shared ReadOnly Property Instance() As T
        Get
            Return _instance
        End Get
    End Property
    Private Shared Function GetNewInstance() As T
        Return _instance
    End Function

End Class

End Namespace
