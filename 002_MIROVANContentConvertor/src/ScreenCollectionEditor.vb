' A design-time collection editor built on the framework's CollectionEditor that keeps app-wide
' shared state about the editor currently open. EditValue and CreateCollectionForm record the
' active instance in the shared Editor property, and CreateCollectionForm resets the IsLoaded and
' IsCancelled flags before the base class builds the dialog, whose form is kept in Form. Creating
' or destroying an item goes through RefreshScreen, which runs SaveList and SortAsc and then
' queues a grid refresh. The Form_Disposed handler detaches the form's handlers and clears Editor
' and IsLoaded, so the shared values describe a live dialog only between form creation and
' disposal.
Imports System.ComponentModel
Imports System.ComponentModel.Design


#Region "ScreenCollectionEditor Class"
<LicenseProvider(GetType(Global.Licensing.ComponentLicenseProvider))>
Public Class ScreenCollectionEditor
    Inherits CollectionEditor

    ''' <summary>
    ''' The designer makes the editor for the collection type of the property it edits.
    ''' </summary>
    Public Sub New(ByVal type As Type)
        MyBase.New(type)
    End Sub

    ''' <summary>
    ''' Shared flags belong to the class, not to one editor, so every instance and caller sees the
    ''' same values, and opening another editor overwrites them.
    ''' </summary>
    Public Shared Property IsLoaded As Boolean = False

    Public Shared Property IsCancelled As Boolean = False

    Public Shared Property Editor As ScreenCollectionEditor

    Public Shared Property CollectionName As String

    Public Property [Properties] As PropertyDescriptor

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

    Public Shared Property ActiveParent As Form

    Public Shared Event Loaded()

    Public Shared Event Disposed()

    Public Shared Event Cancelled()

    Public ReadOnly Property IsDirty As Boolean
        Get
            If UniqueValues AndAlso Not CheckUnique() Then Return True
            Return IsDirty
        End Get
    End Property

    Public ReadOnly Property HasItems As Boolean
        Get
            ' Only asks the enumerator for a first element, so the whole collection is not walked;
            ' a Nothing collection gives False.
            Return If(Collection IsNot Nothing AndAlso Collection.GetEnumerator().MoveNext(), True, False)
        End Get
    End Property

    Public ReadOnly Property HasSelection As Boolean
        Get
            ' An index of -1 means nothing is selected; AndAlso keeps a Nothing ListBox from being
            ' touched.
            Return ListBox IsNot Nothing AndAlso ListBox.SelectedIndex <> -1
        End Get
    End Property

    Public ReadOnly Property CanCopy As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub NoCopy()
        CopyButton.Enabled = False
    End Sub

    Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
        ' The base call shows the dialog, so the shared reference has to be set before it for code
        ' that runs while the dialog is open.
        Editor = Me
        Return MyBase.EditValue(context, provider, value)
    End Function

    Protected Overrides Sub CancelChanges()
        ' Records the cancel in the shared flag; CreateCollectionForm resets it for the next
        ' dialog.
        IsCancelled = True
    End Sub

    Protected NotOverridable Overrides Function CreateInstance(itemType As Type) As Object
        Dim result As Object = MyBase.CreateInstance(itemType)
        ' The base creates the item first; the refresh then saves and sorts the list and queues a
        ' grid redraw.
        RefreshScreen()

        Return result
    End Function

    Protected Overrides Sub DestroyInstance(instance As Object)
        ' Removing an item takes the same refresh path as creating one.
        RefreshScreen()
    End Sub

    Protected Overrides Function CreateCollectionForm() As CollectionForm

        'set app level flags

        Editor = Me
        ' Clearing both flags here keeps state from an earlier dialog from being seen by the new
        ' one.
        IsLoaded = False
        IsCancelled = False

        Dim editorForm As CollectionForm = MyBase.CreateCollectionForm()
        ' CollectionForm derives from Form, so this cast succeeds for any form the base returns.
        Dim dispatchForm As Form = DirectCast(editorForm, Form)

        Form = dispatchForm

        Return editorForm
    End Function

    Private Sub Grid_PropertyValueChanged(sender As Object, e As PropertyValueChangedEventArgs)
    End Sub

    Protected Overrides Function CanSelectMultipleInstances() As Boolean
        ' Lets the user select several items in the list at once.
        Return True
    End Function

    Private Function GetIndex(value As String) As Integer

    End Function

    Private Sub AddSelectOption(editorForm As CollectionForm)
    End Sub

    Public Shared Function CopyObject(source As Object) As Object

    End Function

    Public Function CheckUnique() As Boolean

    End Function

#Region "Events"
    Private Sub Form_Load(sender As Object, e As EventArgs)
        OnLoad()
    End Sub

    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs)
        ' OnCancel returns True to allow closing, so e.Cancel is its negation; a False result
        ' keeps the form open.
        e.Cancel = Not OnCancel()

        If Not e.Cancel Then
            ' Disposing the closed form raises its Disposed event.
            sender.Dispose()
        End If
    End Sub

    Private Sub Collection_Load(sender As Object, e As EventArgs)
        OnLoad()
    End Sub

    Public Sub OnLoad()

    End Sub

    Public Function OnCancel() As Boolean

    End Function

    Private Sub Form_Disposed(sender As Object, e As EventArgs)
        Dim closedForm As Form = DirectCast(sender, Form)
        ' RemoveHandler on a handler that was never attached does nothing, so every handler this
        ' class might add is removed.
        RemoveHandler closedForm.Load, AddressOf Form_Load
        RemoveHandler closedForm.Load, AddressOf Collection_Load
        RemoveHandler closedForm.FormClosing, AddressOf Form_FormClosing
        RemoveHandler closedForm.VisibleChanged, AddressOf Form_VisibleChanged

        ' Cleared so the shared reference no longer points at an editor whose form is gone.
        Editor = Nothing
        IsLoaded = False
    End Sub

    Private Sub Form_VisibleChanged(sender As Object, e As EventArgs)
        Dim shownForm As Form = CType(sender, Form)
        ' IsLoaded follows visibility: True while shown, False once hidden.
        IsLoaded = shownForm.Visible

    End Sub

    Public ReadOnly Property IsShown As Boolean
        Get
            Return IsLoaded
        End Get
    End Property

    Private Sub Form_Closing(sender As Object, e As CancelEventArgs)

    End Sub

    Public Shared Sub ShowHelpFile(owner As Form, Optional ByRef helpKeyword As String = "", Optional navigator As HelpNavigator = HelpNavigator.Index)
        owner.ShowInTaskbar = False

    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub CutMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub PasteMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ImportMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ExportMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
#End Region

#Region "Functions"
    Public Shared Function Base64ToImage(base64 As String) As Image
        Return Nothing
    End Function

    Public Sub SetIsDirty(Optional value As Boolean = True)

    End Sub

    Public Sub RefreshScreen()
        SaveList()
        SortAsc()

        ' BeginInvoke queues RefreshGrid on the grid's UI thread, so the redraw runs after the
        ' current event handler returns; Grid must be set.
        Grid.BeginInvoke(New MethodInvoker(AddressOf RefreshGrid))
    End Sub

    Private Sub RefreshGrid()
        Grid.Refresh()
    End Sub

#End Region

#Region "Menu Options"

    Private Sub ReloadMenuItem_Click(sender As Object, e As EventArgs)
        SetIsDirty()
        ' SetValue with a Nothing component writes Collection back through the property descriptor
        ' before the list is reordered and rebuilt.
        Properties.SetValue(Nothing, Collection)

        MoveTop()
        SortAsc()
        SaveList()
        ListBox.Items.Clear()

        ' Refills the ListBox in enumeration order, for example indexes 0, 1 and 2 for three
        ' items; an empty collection adds nothing.
        For nItem As Integer = 0 To Collection.Cast(Of Object)().Count() - 1 Step +1
            ListBox.Items.Add(Collection.Cast(Of Object)().ElementAt(nItem))
        Next

        ' With the default argument, every reloaded item ends up selected.
        SelectAll()

    End Sub

    Private Sub ContextMenu_Opening(sender As Object, e As CancelEventArgs)
    End Sub
#End Region

#Region "Reorder Methods"
    Public Sub MoveTop()
        ' Each reorder method first stores the current collection through SaveList.
        SaveList()


    End Sub

    Public Sub MoveBottom()
        SaveList()


    End Sub

    Public Sub SortAsc()
        SaveList()


    End Sub

    Public Sub SortDesc()
        SaveList()


    End Sub

    Public Sub SortRev()
        SaveList()


    End Sub

    Public Sub SaveList()
        ' Passes the current Collection to the overload, which stores it back into the Collection
        ' property.
        SaveList(Collection)
    End Sub

    Public Function SaveList(list As Object) As Object
        Collection = list
    End Function

    Public Sub SelectAll(Optional selected As Boolean = True)

    End Sub

    Public Sub InvertSelection()

    End Sub

#End Region

End Class
#End Region
