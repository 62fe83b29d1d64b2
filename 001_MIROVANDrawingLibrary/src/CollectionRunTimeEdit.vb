Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

''' <summary>
''' This class allows editing for Collection types, such as a Forms.Control.Controls,
''' Forms.ToolStripItemCollection, ToolStripItem.DropDown.Items or any other 
''' class derived from CollectionEditor.
''' <example>
''' <code>
''' CollectionRunTimeEdit.ShowEditor(me,This,"DropDownItems")
''' </code>
''' This will display the ToolStrip.DropDownItems Collection Editor.
''' </example>
''' </summary>
''' <remarks>
''' If the (collection) Property cannot be written to ("ReadOnly")
''' then the design time <b>can</b> add to a non-WriteAble Collection property, 
''' however the Items will be added but have not been "persisted in the code". 
''' However this class can be used at runtime, or under special cases, such as 
''' adding a MenuItem 
''' <seealso cref="System.ComponentModel.ComponentDesigner.OnSetComponentDefaults" />
''' <para>
''' This class cannot display the following editors:
''' </para>
''' <list type="bullet">
''' <item>ToolStrip Items Editor (Settings Grid Collection "(Collection)" Editor)</item>
''' <item>TableLayoutPanel (Columns and Rows Editor)</item>
''' <item>Custom Property Editors that are defined by developers</item>
''' </list>
''' <para>
''' The ToolStrip Items Editor cannot be displayed because it is an InternalCollectionEditor in use only at Design-Time.
''' </para>
''' <para>
''' The TableLayoutPanel does not have a defined Editor but rather a TableLayoutPanel.Control.Designer.
''' </para>
''' <para>
''' For Custom Property Editors, <paramref name="TypeEditor"/> should explicitly be 
''' given the Type of Editor: 
''' <code>
'''  CollectionRunTimeEdit.ShowEditor(Me, dataHTML, "Items", "", Drawing.Size.Empty,GetType(ScreenCollectionEditor))
''' </code>
''' </para>
''' </remarks>
Public NotInheritable Class CollectionRunTimeEdit
    Implements System.Windows.Forms.Design.IWindowsFormsEditorService, IServiceProvider, System.ComponentModel.ITypeDescriptorContext


    ''' <summary>
    ''' Shared, not per instance: each ShowEditor call stores the title and size here and ShowDialog
    ''' reads them later, so they keep the last call's values until the next call.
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
        ' owner becomes the parent of the editor dialog; component and prop back the
        ' ITypeDescriptorContext members below.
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
        ' Uses Type.ToString, so a nested type keeps its "+" part, e.g. "Outer+Inner".
        Return BaseNameFromTypeName(ItemType.ToString)
    End Function

    ''' <summary>
    ''' Gets a short name or "user-interface" name for a given Type.
    ''' </summary>
    ''' <param name="ItemTypeName">The Type to convert to a string.</param>
    ''' <returns>A -short- name of a Type, without the Namespace.</returns>
    Public Shared Function BaseNameFromTypeName(ByVal ItemTypeName As String) As String
        ' Drops everything up to the last dot: "System.Windows.Forms.ToolStripItem" gives
        ' "ToolStripItem". With no dot LastIndexOf is -1, so Remove(0, 0) returns the name
        ' unchanged.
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
                                                Optional ByVal ImageList As ImageList = Nothing) As DialogResult
        ' The lookup is by exact, case-sensitive name; an unknown name yields Nothing and the
        ' ArgumentException below.
        Dim prop As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(component)(propertyName)
        If prop Is Nothing Then
            Throw New ArgumentException("propertyName")
        Else
            Dim editor As Drawing.Design.UITypeEditor
            editor = Nothing
            ' Title and size are stored before the editor runs because ShowDialog, called from
            ' inside EditValue, reads them. A Size left as Nothing is (0, 0), equal to Size.Empty,
            ' so the dialog keeps its own size.
            myText = Text
            mySize = Size
            ' Only ScreenCollectionEditor is created directly; any other TypeEditor is not used
            ' and falls back to the property's declared editor, as Nothing does.
            If TypeEditor Is Nothing Then
                editor = DirectCast(prop.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor)
            ElseIf TypeEditor Is GetType(ScreenCollectionEditor) Then
                ' The title is passed to the editor here as well as applied to the dialog in
                ' ShowDialog.
                editor = New ScreenCollectionEditor(prop.PropertyType, Text)
                If ImageList IsNot Nothing Then
                    DirectCast(editor, ScreenMultiCollectionEditor).DropImages = ImageList
                End If
            Else
                editor = DirectCast(prop.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor)
            End If
            ' A property with no declared UITypeEditor reaches the Else below and throws.
            If Not editor Is Nothing Then
                ' An editor whose type is exactly CollectionEditor, or any type derived from it,
                ' passes this test.
                If editor.GetType.IsSubclassOf(GetType(ScreenCollectionEditor)) OrElse GetType(System.ComponentModel.Design.CollectionEditor).IsAssignableFrom(editor.GetType) Then

                    Dim backupValue As Object
                    ' One instance serves as both the context and the service provider passed to
                    ' EditValue.
                    Dim editService As New CollectionRunTimeEdit(owner, component, prop) ' Some UI Editors need ITypeDescriptorContext of Component
                    Dim value As Object = prop.GetValue(component)
                    ' The copy is taken before EditValue so the pre-edit value can be written back
                    ' when the edit is not kept.
                    backupValue = ScreenCollectionEditor.CopyObject(value)               ' Store Old Value for Cancel VB Bug
                    ' Exact type match: NoCopy is applied only to a plain ScreenCollectionEditor,
                    ' not to editors derived from it.
                    If editor.GetType Is GetType(ScreenCollectionEditor) Then
                        If NoCopy Then DirectCast(editor, ScreenCollectionEditor).NoCopy()
                    End If

                    value = editor.EditValue(editService, editService, value)
                    ' DialogResult is shared and not reset per call, so it holds whatever the last
                    ' dialog returned. The edited value is kept when the property is writable and
                    ' that result is OK, or when ScreenCollectionEditor.IsCancelled is False;
                    ' otherwise the backup is written back.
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
            ' Returns the shared result of the last dialog shown, not a value computed by this
            ' call.
            Return DialogResult
        End If
    End Function

    ''' <summary>
    ''' Gets the specified service.
    ''' </summary>
    ''' <param name="serviceType">The type of service.</param>
    ''' <returns>The specified service.</returns>
    Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
        ' Only the editor service is offered; requests for any other service, such as designer
        ' host services, get Nothing.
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
            ' An empty or Nothing title leaves the dialog's own caption.
            dialog.Text = myText
        End If
        ' Size.Empty, the default, leaves the dialog's own size.
        If Not IsNothing(mySize) AndAlso mySize <> Size.Empty Then
            dialog.Size = mySize
        End If
        ' Stored in the shared DialogResult, which ShowEditor reads after EditValue returns.
        DialogResult = dialog.ShowDialog(myOwner)
        Return DialogResult
    End Function

#Region "ITypeDescriptorContext"
    ''' <summary>
    ''' No design container exists at run time, so editors see Nothing.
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
    ''' Always allows the change; no designer is asked first.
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
