Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Public NotInheritable Class MultiCollectionRunTimeEdit
    Implements System.Windows.Forms.Design.IWindowsFormsEditorService, IServiceProvider, System.ComponentModel.ITypeDescriptorContext


    ''' <summary>
    ''' Shared, not per instance: each ShowEditor call overwrites the title and size that ShowDialog
    ''' reads later.
    ''' </summary>
    Private Shared mySize As Size
    Private Shared myText As String
    Private ReadOnly myOwner As IWin32Window
    Private ReadOnly myComponent As Object
    ''' <remarks>
    ''' The Property that will be edited.
    ''' Can be accessed from within the Collection Editor Form using:
    ''' <code>component(ITypeDescriptorContext).PropertyDescriptor</code>
    ''' </remarks>
    Private ReadOnly myProperty As System.ComponentModel.PropertyDescriptor


    ''' <summary>
    ''' The Dialog Result that was clicked by the user
    ''' When Values are changed by the user, compare this to OK.
    ''' This can be done in the Form closing or the Click event
    ''' of the Button that generates the result.
    ''' </summary>
    ''' <remarks>
    ''' This Property should primarily be used to determine
    ''' if the user did not click Cancel rather than changes
    ''' to the return values of the Collection. The collection
    ''' type itself may require other conditions to be met
    ''' before an OK/Cancel result is meaningful.
    ''' <para>
    ''' The "Cancel Flag" for the specialized ScreenCollection Editor
    ''' and ScreenMultiCollection Editor should be used if the
    ''' Object Source is or can be directly changed by a CollectionEditor.
    ''' </para>
    ''' <code lang="VB">
    ''' Dim result as DialogResult = CollectionRunTimeEdit.ShowEditor(Me, Me.(Property),"Items")
    ''' If result = DialogResult.OK AndAlso ScreenCollectionEditor.IsCancelled = False Then
    '''   ' Use Result Here
    ''' End If
    ''' </code>
    ''' </remarks>
    Public Shared Property DialogResult As DialogResult


    ''' <summary>
    ''' Initialises a new instance of a Class to hold data needed to call a UITypeEditor
    ''' without design time services.
    ''' </summary>
    Private Sub New(ByVal owner As IWin32Window, ByVal component As Object, ByVal prop As System.ComponentModel.PropertyDescriptor)
        ' owner parents the dialog; component and prop back the ITypeDescriptorContext members.
        Me.myOwner = owner
        Me.myComponent = component
        Me.myProperty = prop
    End Sub

    ''' <summary>
    ''' Gets a String representation or the Text name of a Type suitable
    ''' as a Collection "Items" name, appropriate for a User Interface.
    ''' </summary>
    ''' <param name="ItemType">The Type to convert to a string.</param>
    Public Shared Function BaseNameFromType(ByVal ItemType As Type) As String
        ' Type.ToString keeps a nested type's "+" part, e.g. "Outer+Inner".
        Return BaseNameFromTypeName(ItemType.ToString)
    End Function

    ''' <summary>
    ''' Gets a short name or "user-interface" name for a given Type.
    ''' </summary>
    ''' <param name="ItemTypeName">The Type to convert to a string.</param>
    ''' <returns>A -short- name of a Type, without the Namespace.</returns>
    Public Shared Function BaseNameFromTypeName(ByVal ItemTypeName As String) As String
        ' "System.Drawing.Font" gives "Font"; a name without a dot comes back whole because
        ' LastIndexOf returns -1 and Remove(0, 0) removes nothing.
        Return ItemTypeName.Remove(0, ItemTypeName.LastIndexOf(".") + 1)
    End Function


    ''' <summary>
    ''' Displays the Collection Editor and edit the property
    ''' within a specified object in a specified window.
    ''' </summary>
    ''' <param name="owner">The parent, owner or calling Form or Component or "this Control".</param>
    ''' <param name="component">The component containing the object.</param>
    ''' <param name="propertyName">The name of the property to edit.</param>
    ''' <param name="Text">The Text or blank quotes "" for the Title Bar of the Form.</param>
    ''' <param name="Size">The Size as Drawing.Size.Empty for the Default Size Chosen.</param>
    ''' <param name="TypeEditor">
    ''' The Type of editor to display. <code>Nothing</code> defaults 
    ''' to the component defined UITypeEditor or the Standard CollectionEditor.
    ''' </param>
    ''' <returns>OK clicked if object changed, Cancel clicked if object unchanged,
    '''  or Ignore/No/NoToAll clicked.</returns>
    Public Overloads Shared Function ShowEditor(ByVal owner As IWin32Window, _
                                                ByVal component As Object, _
                                                ByVal propertyName As String, _
                                                Optional ByVal Text As String = "", _
                                                Optional ByVal Size As System.Drawing.Size = Nothing, _
                                                Optional ByVal TypeEditor As Type = Nothing, _
                                                Optional ByVal NoCopy As Boolean = False, _
                                                Optional ByVal Types As Type() = Nothing, _
                                                Optional ByVal ImageList As ImageList = Nothing) As DialogResult
        ' Case-sensitive lookup; an unknown name gives Nothing and an ArgumentException.
        Dim prop As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(component)(propertyName)
        If prop Is Nothing Then
            Throw New ArgumentException("propertyName")
        Else
            Dim editor As Drawing.Design.UITypeEditor
            editor = Nothing
            ' Set before EditValue because ShowDialog reads them during the edit. A Size of
            ' Nothing is (0, 0), the same as Size.Empty.
            myText = Text
            mySize = Size
            If TypeEditor Is Nothing Then
                editor = DirectCast(prop.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor)
            ElseIf TypeEditor Is GetType(ScreenMultiCollectionEditor) Then
                If Types IsNot Nothing Then
                    editor = New ScreenMultiCollectionEditor(prop.PropertyType, Text, Types)
                Else
                    editor = New ScreenMultiCollectionEditor(prop.PropertyType, Text)
                End If
                If ImageList IsNot Nothing Then
                    DirectCast(editor, ScreenMultiCollectionEditor).DropImages = ImageList
                End If
            Else
                editor = DirectCast(prop.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor)
            End If
            ' A property with no declared UITypeEditor ends in the exception below.
            If Not editor Is Nothing Then
                ' An editor of exactly type CollectionEditor is accepted along with its subclasses.
                If editor.GetType.IsSubclassOf(GetType(ScreenCollectionEditor)) OrElse editor.GetType Is GetType(System.ComponentModel.Design.CollectionEditor) OrElse editor.GetType.IsSubclassOf(GetType(System.ComponentModel.Design.CollectionEditor)) Then

                    Dim backupValue As Object
                    ' Serves as both context and provider for EditValue.
                    Dim editService As New MultiCollectionRunTimeEdit(owner, component, prop) ' Some UI Editors need ITypeDescriptorContext of Component
                    Dim value As Object = prop.GetValue(component)
                    ' Copied before editing so the earlier value can be restored. The copy is made
                    ' by ScreenCollectionEditor even when the editor is a
                    ' ScreenMultiCollectionEditor.
                    backupValue = ScreenCollectionEditor.CopyObject(value)               ' Store Old Value for Cancel VB Bug
                    ' Exact type match, so editors derived from ScreenMultiCollectionEditor never
                    ' receive NoCopy.
                    If editor.GetType Is GetType(ScreenMultiCollectionEditor) Then
                        If NoCopy Then DirectCast(editor, ScreenMultiCollectionEditor).NoCopy()
                    End If

                    value = editor.EditValue(editService, editService, value)
                    ' Keeps the edited value when the property is writable and the shared
                    ' DialogResult is OK, or when ScreenCollectionEditor.IsCancelled is False;
                    ' otherwise the backup is written back. DialogResult is not reset per call.
                    If (Not prop.IsReadOnly AndAlso DialogResult = DialogResult.OK) OrElse (Not ScreenCollectionEditor.IsCancelled) Then
                        prop.SetValue(component, value)                                ' Save New Value
                    Else
                        prop.SetValue(component, backupValue)                          ' Restore Old Value for Cancel VB Bug
                    End If
                Else
                    Throw New NotImplementedException("Unsupported UIEditor Type")
                End If
            Else
                Throw New NotImplementedException("Unsupported UIEditor Type")
            End If
            ' The shared result of the last dialog shown.
            Return DialogResult
        End If
    End Function

    ''' <summary>
    ''' Gets the specified service.
    ''' </summary>
    ''' <param name="serviceType">The type of service.</param>
    ''' <returns>The specified service.</returns>
    Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
        ' Any service other than the editor service is answered with Nothing.
        If serviceType Is GetType(IWindowsFormsEditorService) Then
            Return Me
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Displays the specified control as a modal dialog box.
    ''' </summary>
    ''' <param name="dialog">The control to display.</param>
    ''' <returns>A DialogResult value.</returns>
    Public Function ShowDialog(ByVal dialog As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
        ' Apply custom properties to dialog
        If Not String.IsNullOrEmpty(myText) Then
            ' Nothing or empty keeps the dialog's own caption.
            dialog.Text = myText
        End If
        ' Size.Empty keeps the dialog's own size.
        If Not IsNothing(mySize) AndAlso mySize <> Size.Empty Then
            dialog.Size = mySize
        End If
        ' Kept in the shared DialogResult for ShowEditor to read.
        DialogResult = dialog.ShowDialog(myOwner)
        Return DialogResult
    End Function

#Region "ITypeDescriptorContext"
    ''' <summary>
    ''' No design container exists at run time.
    ''' </summary>
    Private ReadOnly Property Container As System.ComponentModel.IContainer Implements System.ComponentModel.ITypeDescriptorContext.Container
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Instance As Object Implements System.ComponentModel.ITypeDescriptorContext.Instance
        Get
            Return Me.myComponent
        End Get
    End Property

    Private Sub OnComponentChanged() Implements System.ComponentModel.ITypeDescriptorContext.OnComponentChanged
        ' Nothing Needed
    End Sub

    ''' <summary>
    ''' Always allows the change.
    ''' </summary>
    Private Function OnComponentChanging() As Boolean Implements System.ComponentModel.ITypeDescriptorContext.OnComponentChanging
        Return True
    End Function

    ''' <summary>
    ''' Gets the PropertyDescriptor for the property being edited. 
    ''' (Unlikely but: To determine whether or not to change the value)
    ''' </summary>
    ''' <remarks>
    ''' As per Microsoft's Article: 
    ''' If ITypeDescriptorContext.PropertyDescriptor.IsReadOnly is set to true, 
    ''' the design time can NOT add to a readonly collection property, and the 
    ''' collection editor will fail in its read only mode.
    ''' However, this class can be used at runtime, and under special cases, 
    ''' such as adding a MenuItem to an array of MenuItems.
    ''' <seealso cref="System.ComponentModel.ComponentDesigner.OnSetComponentDefaults" />
    ''' </remarks>
    Private ReadOnly Property PropertyDescriptor As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.ITypeDescriptorContext.PropertyDescriptor
        Get
            Return Me.myProperty
        End Get
    End Property
#End Region

#Region " Ignored IWindowsFormsEditorService methods "

    ''' <summary>
    ''' Closes any previously opened drop-down control area.
    ''' </summary>
    Public Sub CloseDropDown() Implements IWindowsFormsEditorService.CloseDropDown
        ' Intentionally left empty, because this class is never called to display a control (not a drop-down)
    End Sub

    ''' <summary>
    ''' Displays the specified control in a drop-down area below a value field in the properties window.
    ''' </summary>
    ''' <param name="control">The control to display.</param>
    Public Sub DropDownControl(ByVal control As Control) Implements IWindowsFormsEditorService.DropDownControl
        ' Intentionally left empty, because this class is never called to display a control (not a drop-down)
    End Sub

#End Region

End Class
