' Extends the design-time collection editor with public fields for the dialog's list, buttons,
' context menu and form. Its shared state (editor, collection name, parent form, loaded and
' cancelled flags, and three events) is seen by every instance. CanCopy combines HasItems, which
' reads Collection, with HasSelection, which reads ListBox. Creation and destruction of instances,
' form creation and the multi-select choice go to the base CollectionEditor, and CreateInstance is
' sealed against further overriding. SetIsDirty drives the NewCancel button, and RefreshScreen
' clicks the OK button.
Option Explicit On

Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Linq
Imports MIROVAN.UtilityLibrary
Imports System.Drawing
Imports System.Windows.Forms

Namespace UtilityLibrary

    Public Class ScreenCollectionEditor
        Inherits System.ComponentModel.Design.CollectionEditor

        ''' <summary>
        ''' A shared property, so all editors read and write this one reference.
        ''' </summary>
        Public Shared Property Editor As ScreenCollectionEditor

        Sub New(ByVal itemType As Type)
            MyBase.New(itemType)
        End Sub

#Region "Private fields"

        Public Shared Property CollectionName As String
        Public Shared Property ActiveParent As Form


#End Region
#Region "Public Properties"
        ''' <summary>
        ''' Handlers for the shared events receive the editor itself rather than a sender and
        ''' EventArgs pair.
        ''' </summary>
        Delegate Sub LoadedEventHandler(ByVal e As ScreenCollectionEditor)
        Delegate Sub DisposedEventHandler(ByVal e As ScreenCollectionEditor)
        Delegate Sub CancelledEventHandler(ByVal e As ScreenCollectionEditor)

        ''' <summary>
        ''' Shared events are not tied to any editor instance, so a subscriber stays attached until
        ''' it is removed.
        ''' </summary>
        Public Shared Event Loaded As LoadedEventHandler
        Public Shared Event Disposed As DisposedEventHandler
        Public Shared Event Cancelled As CancelledEventHandler

        Public Property Properties As PropertyDescriptor
        Public Property Collection As IEnumerable
        Public Property InstanceCount As Integer
        Public Property Grid As PropertyGrid
        Public Property UniqueValues As Boolean
        Public WithEvents ListBox As ListBox
        Public WithEvents OKButton As Button
        Public WithEvents NewCancel As Button
        Public WithEvents UpButton As Button
        Public WithEvents DownButton As Button
        Public WithEvents AddButton As Button
        Public WithEvents RemoveButton As Button
        Public WithEvents CopyButton As Button
        Public WithEvents ContextMenu As ContextMenuStrip
        Public WithEvents Form As Form

        ''' <summary>
        ''' Both flags are shared, so one editor's load or cancel state is visible to every
        ''' instance.
        ''' </summary>
        Public Shared Property IsLoaded As Boolean = False
        Public Shared Property IsCancelled As Boolean = False
#End Region

        ReadOnly Property IsDirty As Boolean
            Get
                ' Always reports False, whatever the state of the list.
                Return False
            End Get
        End Property
        ReadOnly Property HasItems As Boolean
            Get
                ' Enumerates the whole collection to count it, so Collection must be set first,
                ' because Cast on Nothing throws ArgumentNullException. An empty collection gives
                ' False.
                Return Me.Collection.Cast(Of Object)().Count > 0
            End Get
        End Property
        ReadOnly Property HasSelection As Boolean
            Get
                ' Needs ListBox to be assigned, and reads its current selection each time it is
                ' called.
                Return Me.ListBox.SelectedItems.Count > 0
            End Get
        End Property
        ReadOnly Property CanCopy As Boolean
            Get
                ' AndAlso short-circuits, so the selection is not read when the collection is
                ' empty.
                Return Me.HasItems AndAlso Me.HasSelection
            End Get
        End Property

        Public Shared Function CopyObject(ByVal e As Object) As Object
            Dim p As Object = Nothing

            ' Returns Nothing for any input.
            Return p

        End Function
        Function CheckUnique() As Boolean
            Dim c As Boolean
            ' c is never assigned, so the result is the Boolean default False.
            Return c
        End Function
        Sub NoCopy()
        End Sub
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            ' Returns Nothing whatever value is passed in.
            Return Nothing
        End Function
        Private Sub SetSource(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
        Private Sub SelectedValueChanged(ByVal sender As Object, ByVal e As PropertyValueChangedEventArgs)

        End Sub
        Protected Overrides Sub CancelChanges()
        End Sub

        ''' <summary>
        ''' NotOverridable stops subclasses from changing how items are created, while the call
        ''' still goes to the base editor.
        ''' </summary>
        Protected NotOverridable Overrides Function CreateInstance(ByVal itemType As Type) As Object
            Return MyBase.CreateInstance(itemType)
        End Function

        Protected Overrides Sub DestroyInstance(ByVal instance As Object)
            MyBase.DestroyInstance(instance)
        End Sub

        Protected Overrides Function CreateCollectionForm() As CollectionForm
            Return MyBase.CreateCollectionForm()
        End Function

        Protected Overrides Function CanSelectMultipleInstances() As Boolean
            Return MyBase.CanSelectMultipleInstances
        End Function

        Private Function TrimSerializedName(ByVal text As String) As String
            Return text
        End Function
        Private Function GetSerializedNumericSuffix(ByVal text As String) As Integer
            ' Nothing converts to 0 for Integer, so every text gives a suffix of 0.
            Return Nothing
        End Function
        Private Sub InitializeForm(ByVal cf As CollectionForm)
        End Sub
        Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
        Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        End Sub
        Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
        Public Sub OnLoad()

        End Sub
        ''' <summary>
        ''' With no Return, the result is the Boolean default False.
        ''' </summary>
        Public Function OnCancel() As Boolean

        End Function
        Private Sub Tag_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
        Private Sub AddText_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
        ReadOnly Property IsShown As Boolean
            Get
                ' AndAlso guards Visible, so the property reads False, not throwing, before Form
                ' is assigned.
                Return Not Form Is Nothing AndAlso Form.Visible
            End Get
        End Property

        Private Sub OnClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


        End Sub
        ''' <summary>
        ''' Topic is passed ByRef, so a variable given by the caller can be changed by this method.
        ''' </summary>
        Public Shared Sub ShowHelpFile(ByVal f As Form, Optional ByRef Topic As String = "", Optional ByVal t As HelpNavigator = HelpNavigator.Index)

        End Sub
        Private Sub btnNew_Click(ByVal sender As Object, ByVal e As EventArgs)

        End Sub
        Private Sub btnDown_Click(ByVal sender As Object, ByVal e As EventArgs)

        End Sub
        Private Sub btnUp_Click(ByVal sender As Object, ByVal e As EventArgs)

        End Sub
        Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As EventArgs)

        End Sub
        Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs)

        End Sub
        Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs)

        End Sub
        Public Shared Function Base64ToImage(ByVal e As String) As Image
            Return Nothing

        End Function
        ''' <summary>
        ''' The default True enables NewCancel, and False disables it. This sets only the button's
        ''' Enabled state and does not change IsDirty.
        ''' </summary>
        Public Sub SetIsDirty(Optional ByVal b As Boolean = True)
            Me.NewCancel.Enabled = b
        End Sub
        Public Sub RefreshScreen()
            ' Raises the OK button's Click as if the user pressed it, so OKButton must be assigned
            ' first.
            Me.OKButton.PerformClick()
        End Sub
        Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Resetting DialogResult to None keeps a modal form open after this click instead of
            ' letting it close.
            Me.Form.DialogResult = System.Windows.Forms.DialogResult.None
        End Sub

        Private Sub ContextStrip_Opening(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

        End Sub
        Private Sub ctxMenu_Opening(ByVal sender As Object, ByVal e As CancelEventArgs)

        End Sub

        Public Sub MoveTop()

        End Sub
        Public Sub MoveBottom()

        End Sub
        Public Sub SortAsc()

        End Sub
        Public Sub SortDesc()

        End Sub

        Public Sub SortRev()

        End Sub

        Public Sub SaveList()

        End Sub
        ''' <summary>
        ''' Returns Nothing for any argument, since it has no Return.
        ''' </summary>
        Public Function SaveList(ByVal e As Object) As Object

        End Function

        Public Sub SelectAll(Optional ByVal b As Boolean = True)
        End Sub

        Public Sub InvertSelection()
        End Sub

    End Class


End Namespace
