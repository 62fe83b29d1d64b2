Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.Design
Imports Microsoft.Win32

Namespace ContentConvertor

    ''' <summary>
    ''' Run-time collection editor that CollectionRunTimeEdit and MultiCollectionRunTimeEdit show:
    ''' the items of a list on the left, the selected item's properties on the right, and buttons to
    ''' add and remove items. Edits go straight into the list; Cancel puts the items back as they
    ''' were. The window size is kept in the registry under the base key given to R_O_Keys.
    ''' </summary>
    Public Class frmCollection
        Inherits Form

        ''' <summary>
        ''' Each row of lstItems stands for the entry of m_List at the same index, and the
        ''' selection, property-change and remove handlers all rely on that match.
        ''' </summary>
        Private ReadOnly lstItems As New ListBox
        Private ReadOnly grdItem As New PropertyGrid
        Private ReadOnly btnAdd As New Button
        Private ReadOnly mnuAddTypes As New ContextMenuStrip
        Private ReadOnly btnRemove As New Button
        Private ReadOnly btnOK As New Button
        Private ReadOnly btnCancel As New Button

        ''' <summary>
        ''' m_List is edited in place; m_Original is the snapshot of its entries taken in R_O_Keys,
        ''' which OnFormClosed puts back when the result is not OK.
        ''' </summary>
        Private m_List As IList
        Private m_Original As Object()
        Private m_RegistryBaseKey As String = ""

        Public Property Title As String
        ''' <summary>The type of a new item when no list of types is given.</summary>
        Public Property TypeToEdit As Type
        ''' <summary>The types a new item can be made of, offered when Multi is set.</summary>
        Public Property AddNewTypes As Type()
        Public Property Multi As Boolean
        Public Property itemType As Type
        Public Property EditorService As IWindowsFormsEditorService
        ''' <summary>When set, the editor closes, keeping the edits, as the mouse leaves it.</summary>
        Public Property CloseOnMouseLeave As Boolean

        Public Sub New()
            Me.Name = "frmCollection"
            Me.Size = New Size(640, 420)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False

            ' With RightToLeft flow the first control added sits at the right edge, so the row
            ' reads Add, Remove, OK, Cancel from left to right.
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            btnCancel.Text = "Cancel"
            btnCancel.DialogResult = DialogResult.Cancel
            btnOK.Text = "OK"
            btnOK.DialogResult = DialogResult.OK
            btnRemove.Text = "Remove"
            btnAdd.Text = "Add"
            buttons.Controls.AddRange(New Control() {btnCancel, btnOK, btnRemove, btnAdd})

            Dim split As New SplitContainer With {.Dock = DockStyle.Fill, .SplitterDistance = 200}
            lstItems.Dock = DockStyle.Fill
            lstItems.IntegralHeight = False
            grdItem.Dock = DockStyle.Fill
            split.Panel1.Controls.Add(lstItems)
            split.Panel2.Controls.Add(grdItem)

            Me.Controls.Add(split)
            Me.Controls.Add(buttons)
            ' Enter and Escape press OK and Cancel, and each button's DialogResult closes the form
            ' with that result.
            Me.AcceptButton = btnOK
            Me.CancelButton = btnCancel

            AddHandler lstItems.SelectedIndexChanged, AddressOf lstItems_SelectedIndexChanged
            AddHandler grdItem.PropertyValueChanged, AddressOf grdItem_PropertyValueChanged
            AddHandler btnAdd.Click, AddressOf btnAdd_Click
            AddHandler btnRemove.Click, AddressOf btnRemove_Click
        End Sub

        ''' <summary>
        ''' Takes the list to edit and the registry base key the window size is kept under.
        ''' </summary>
        Public Sub R_O_Keys(ByVal value As Object, ByVal registryBaseKey As String)
            ' A value that is not an IList leaves m_List Nothing: the list stays empty, Add and
            ' Remove do nothing, and no snapshot is taken.
            m_List = TryCast(value, IList)
            m_RegistryBaseKey = If(registryBaseKey, "")
            If m_List IsNot Nothing Then
                ' For an empty list this is ReDim m_Original(-1), a zero-length array, so Cancel
                ' leaves the list empty. For reference-type entries the snapshot holds the same
                ' objects, so Cancel brings back the membership and order but not property changes
                ' made in the grid.
                ReDim m_Original(m_List.Count - 1)
                m_List.CopyTo(m_Original, 0)
            End If
            ' Selecting index 0 raises SelectedIndexChanged, which puts the first entry in the
            ' grid.
            FillList(0)
        End Sub

        Private Sub FillList(ByVal selectIndex As Integer)
            lstItems.Items.Clear()
            If m_List Is Nothing Then Return
            For Each item As Object In m_List
                ' A Nothing entry still gets a row, so row and list indices stay aligned.
                lstItems.Items.Add(If(item Is Nothing, "(none)", item.ToString()))
            Next
            ' The index is clamped into range: after removing index 2 of three entries,
            ' FillList(2) sees two rows and selects Min(2, 1) = 1.
            If lstItems.Items.Count > 0 Then lstItems.SelectedIndex = Math.Min(Math.Max(selectIndex, 0), lstItems.Items.Count - 1)
            btnRemove.Enabled = lstItems.Items.Count > 0
        End Sub

        Private Sub lstItems_SelectedIndexChanged(sender As Object, e As EventArgs)
            ' SelectedIndex is -1 when no row is chosen, and the grid is then cleared.
            If m_List Is Nothing OrElse lstItems.SelectedIndex < 0 Then
                grdItem.SelectedObject = Nothing
            Else
                grdItem.SelectedObject = m_List(lstItems.SelectedIndex)
            End If
        End Sub

        Private Sub grdItem_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs)
            Dim index As Integer = lstItems.SelectedIndex
            ' The row text is rebuilt from ToString, since the edited property may change what the
            ' entry displays.
            If index >= 0 Then lstItems.Items(index) = m_List(index).ToString()
        End Sub

        Private Sub btnAdd_Click(sender As Object, e As EventArgs)
            If m_List Is Nothing Then Return
            ' Only with Multi set and a non-empty AddNewTypes does Add drop down a menu of type
            ' names; otherwise one type is used directly.
            If Multi AndAlso AddNewTypes IsNot Nothing AndAlso AddNewTypes.Length > 0 Then
                mnuAddTypes.Items.Clear()
                For Each t As Type In AddNewTypes
                    Dim newType As Type = t
                    ' Each menu item's lambda adds the type it was built for.
                    mnuAddTypes.Items.Add(t.Name, Nothing, Sub() AddItem(newType))
                Next
                ' The point is in button coordinates, so the menu opens just below the button's
                ' left edge.
                mnuAddTypes.Show(btnAdd, New Point(0, btnAdd.Height))
            Else
                ' itemType is used when set; TypeToEdit only when itemType is Nothing.
                AddItem(If(itemType, TypeToEdit))
            End If
        End Sub

        Private Sub AddItem(ByVal newType As Type)
            If newType Is Nothing Then Return
            ' Activator.CreateInstance needs a public parameterless constructor and throws without
            ' one; the new entry is then selected at the end of the list.
            m_List.Add(Activator.CreateInstance(newType))
            FillList(m_List.Count - 1)
        End Sub

        Private Sub btnRemove_Click(sender As Object, e As EventArgs)
            Dim index As Integer = lstItems.SelectedIndex
            If m_List Is Nothing OrElse index < 0 Then Return
            m_List.RemoveAt(index)
            ' Reselecting the same index selects the entry that moved into the removed slot, or
            ' the new last entry when the last one was removed.
            FillList(index)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            ' Title must be set before the form is shown, since it is read only here.
            If Not String.IsNullOrEmpty(Title) Then Me.Text = Title
            Using key As RegistryKey = OpenSizeKey(False)
                If key IsNot Nothing Then
                    ' A missing value falls back to the current size, and the size is applied
                    ' before the base OnLoad raises Load.
                    Me.Size = New Size(CInt(key.GetValue("Width", Me.Width)), CInt(key.GetValue("Height", Me.Height)))
                End If
            End Using
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            ' MouseLeave also fires when the pointer moves onto a child control; checking the
            ' pointer against the client area keeps the form open in that case.
            If CloseOnMouseLeave AndAlso Not Me.ClientRectangle.Contains(Me.PointToClient(Control.MousePosition)) Then
                Me.DialogResult = DialogResult.OK
            End If
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            ' Any result other than OK, including closing from the title bar, restores the
            ' snapshot.
            If Me.DialogResult <> DialogResult.OK AndAlso m_List IsNot Nothing AndAlso m_Original IsNot Nothing Then
                m_List.Clear()
                For Each item As Object In m_Original
                    m_List.Add(item)
                Next
            End If
            ' The size is saved whatever the result, and CreateSubKey creates the key path if it
            ' is missing.
            Using key As RegistryKey = OpenSizeKey(True)
                If key IsNot Nothing Then
                    key.SetValue("Width", Me.Width)
                    key.SetValue("Height", Me.Height)
                End If
            End Using
            MyBase.OnFormClosed(e)
        End Sub

        Private Function OpenSizeKey(ByVal writable As Boolean) As RegistryKey
            ' With no base key the registry is never read or written, and the window opens at the
            ' 640 by 420 set in the constructor.
            If m_RegistryBaseKey.Length = 0 Then Return Nothing
            ' A base key "MIROVAN" gives "Software\MIROVAN\frmCollection" under the current user's
            ' hive.
            Dim path As String = "Software\" & m_RegistryBaseKey & "\" & Me.Name
            If writable Then Return Registry.CurrentUser.CreateSubKey(path)
            Return Registry.CurrentUser.OpenSubKey(path)
        End Function

    End Class

    Public Module StringSaveExtensions
        ''' <summary>
        ''' The text after the last separator, or the whole text when it has none: a type name
        ''' "MIROVAN.ContentConvertor.Settings" with "." gives "Settings".
        ''' </summary>
        <Extension()>
        Public Function CompareEndSaveEx(ByVal text As String, ByVal separator As String) As String
            Dim index As Integer = text.LastIndexOf(separator, StringComparison.Ordinal)
            If index < 0 Then Return text
            ' Skipping separator.Length handles separators of more than one character: "a::b" with
            ' "::" gives "b".
            Return text.Substring(index + separator.Length)
        End Function
    End Module

End Namespace
