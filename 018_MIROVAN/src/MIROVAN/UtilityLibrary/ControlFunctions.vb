Imports Microsoft.Win32
Imports System.IO

Imports MIROVAN.UtilityLibrary
Imports System.String

Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' Static Helper Class for WinForms controls.
  ''' </summary>
  ''' <remarks>
  ''' The following controls are covered by the module:
  ''' 
  '''   COMBOBOX
  '''   CHECKEDLISTBOX
  '''   LISTBOX
  '''   LISTVIEW
  '''   TEXTBOX
  '''   MASKEDTEXTBOX
  ''' 
  ''' </remarks>
  Public Class ControlFunctions

#Region "General Functions"

    ''' <summary>
    ''' Highlights the text in a textbox
    ''' </summary>
    ''' <param name="Text"></param>
    ''' <remarks></remarks>
    Public Shared Sub HighLightText(ByVal Text As Object)
      If TypeOf (Text) Is TextBox Then
        CType(Text, TextBox).SelectionStart = 0
        ' Len returns 0 for Nothing, so an empty box selects nothing.
        CType(Text, TextBox).SelectionLength = Len(CType(Text, TextBox).Text)
      End If
    End Sub

#End Region

#Region "COMBOBOX"

    Public Shared Sub SelectFirstItemInComboBox(ByRef Combobox As ComboBox)

      ' Only a DropDownList can be forced onto an item. Editable styles just move the caret to the
      ' start.
      If Combobox.DropDownStyle = ComboBoxStyle.DropDownList Then
        ' An empty list is left with no selection.
        If Combobox.Items.Count > 0 Then

          Combobox.SelectedIndex = 0
        End If
      Else

        Combobox.SelectionStart = 0
      End If
    End Sub

#End Region

#Region "LISTVIEW"

    ''' <summary>
    ''' Copy the contents of an ListView to the clipboard.
    ''' </summary>
    ''' <param name="e">A ListView.</param>
    ''' <param name="p">Delimitter.</param>
    ''' <remarks></remarks>
    Public Shared Function CopyListItem(ByVal e As Object, Optional ByVal p As String = vbCrLf) As String

      ' Any other control type falls through and returns Nothing.
      If TypeOf (e) Is ListBox Then
        Return CopyListItem(CType(e, ListBox), p)
      ElseIf TypeOf (e) Is ListView Then
        Return CopyListItem(CType(e, ListView), p)
      End If
    End Function

    ''' <summary>
    ''' Export the contents of the list for all the columns.
    ''' </summary>
    ''' <param name="e">Winforms List Control.</param>
    ''' <param name="p">Surrounding qualifier.</param>
    ''' <remarks></remarks>
    Public Shared Sub ExportCSV(ByVal e As Object, Optional ByVal p As String = "")

      ' InputBox returns "" on Cancel, so cancelling exports nothing.
      Dim FileName As String = InputBox("Export File Name:")

      If FileName.Trim <> "" Then

        ' ".csv" is always appended, so a typed extension ends up doubled. The column delimiter
        ' passed to ExportList is a comma.
        ExportList(e, ",", FileName & ".csv", True)

      End If
    End Sub

    ''' <summary>
    ''' List Export Functions
    ''' </summary>
    ''' <param name="e">Winforms List Control.</param>
    ''' <param name="p">Column Delimiter.</param>
    ''' <param name="s">Surrounding qualifier.</param>
    ''' <remarks></remarks>
    Public Shared Sub ExportList(ByVal e As Object, _
    Optional ByVal p As String = "", _
    Optional ByVal s As String = "", _
    Optional ByVal x As Boolean = False)

      Dim ListData As String = ""

      If TypeOf (e) Is ListBox Then
        ListData = GetListText(CType(e, ListBox), p)
      ElseIf TypeOf (e) Is ListView Then
        ' The CSV path is taken only when x is set and p is exactly ",".
        If x AndAlso p = "," Then
          ListData = GetListCSV(CType(e, ListView), True)
        Else
          ListData = GetListText(CType(e, ListView), p, True)
        End If
      Else

        ' For an unsupported control, nothing is copied and no file is written.
        Exit Sub
      End If

      ' The clipboard always receives the text, even when a file is also written.
      CopyToClipboard(ListData)

      If s.Trim <> "" Then

        ' An existing file is deleted before writing starts, so it is gone even if the write then
        ' fails.
        If File.Exists(s) Then
          File.Delete(s)
        End If

        WriteFile(s, ListData)
      End If
    End Sub

    ''' <summary>
    ''' Obtains the data off of a winforms listview as a csv format.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetListCSV(ByVal e As Object, _
                                      Optional ByVal p As Boolean = False) As String

      ' The Boolean p is passed on as GetListText's s flag, not as a delimiter.
      Return GetListText(e, ",", p)
    End Function

    Public Shared Function GetListText(ByVal e As Object, _
    Optional ByVal p As String = "", _
    Optional ByVal s As Boolean = False) As String

      Dim Result As String = ""

      GetColumnHeaders(e, p, True)

      If TypeOf (e) Is ListBox Then

      ElseIf TypeOf (e) Is ListView Then

        Result = WriteListLine(e, Nothing, p, s)
      End If

      Return Result
    End Function

    ''' <summary>
    ''' Pass any type of Winform list control to obtain it's column headers.
    ''' </summary>
    ''' <param name="e">Listbox, Listview, Treeview, CheckedListBox, Datagrid, Msfgrid</param>
    ''' <param name="p">Delimiter</param>
    ''' <param name="s">Write Control and Text Positions.</param>
    Public Shared Function GetColumnHeaders(ByVal e As Object, _
    Optional ByVal p As String = "", _
    Optional ByVal s As Boolean = False) As Object

      If TypeOf (e) Is ListBox Then

        Return Nothing
      ElseIf TypeOf (e) Is ListView Then

        Return GetColumnHeaders(CType(e, ListView), p, s)
      ElseIf TypeOf (e) Is TextBox Then

        Return Nothing
      Else

        Return Nothing
      End If
    End Function

    ''' <summary>
    ''' Takes a given list control, and returns a spaced value text.
    ''' </summary>
    ''' <param name="e">List Control</param>
    ''' <param name="p">Item</param>
    ''' <param name="s">Delimiter</param>
    ''' <param name="x">Write Control and Text Positions.</param>
    ''' <returns>The value of the list on its line.</returns>
    ''' <remarks></remarks>
    Public Shared Function WriteListLine(ByVal e As Object, ByVal p As ListViewItem, ByVal s As String, Optional ByVal x As Boolean = False) As String

      If TypeOf (e) Is ListView Then
        Return WriteListLine(CType(e, ListView), CType(p, ListViewItem), s, x)
      Else
        Return Nothing
      End If
    End Function

#End Region

#Region "PROGRESSBAR"

    ''' <summary>
    ''' Must check that the caller is processing on the control thread.
    ''' </summary>
    ''' <param name="e">Label.</param>
    ''' <param name="Status">Text.</param>
    ''' <param name="Step">ProgressBar</param>
    ''' <param name="P1">Done Flag</param>
    ''' <param name="P2">Method to Invoke</param>
    ''' <param name="P3">Invoke flag</param>
    Public Shared Sub UpdateProgressBar(ByRef e As Object, ByRef Status As Object, ByRef [Step] As Object, _
                                        Optional ByRef P1 As Boolean = False, _
                                        Optional ByRef P2 As Object = Nothing, _
                                        Optional ByRef P3 As Boolean = False)

      ' A PictureBox receives the step as Double. A Label receives it as Single, together with the
      ' three flags.
      If TypeOf (e) Is PictureBox Then

        ' CType results are temporaries, so changes the callee makes to e, Status or Step never
        ' reach the caller.
        Call UpdateProgressBar(CType(e, PictureBox), CType(Status, String), CType([Step], Double))
      ElseIf TypeOf (e) Is Label Then

        Call UpdateProgressBar(CType(e, Label), CType(Status, String), CType([Step], Single), P1, P2, P3)
      Else

        ' Controls other than PictureBox and Label are ignored.
        Exit Sub
      End If
    End Sub

#End Region

#Region "LISTBOX"

    Public Shared Sub CheckItemsInListView(ByRef ListView As Object, Optional ByVal check As Boolean = True)

      Dim VItem As ListViewItem

      ' Throws InvalidCastException when the argument is not a ListView.
      For Each VItem In CType(ListView, ListView).Items
        VItem.Checked = check
      Next
    End Sub

    Public Shared Sub SelectAllInList(ByRef List As Object)

      Dim Item As Object

      ' SetSelected throws ArgumentException when SelectionMode is None.
      For i As Integer = 0 To CType(List, ListBox).Items.Count - 1
        ' Works by index, so duplicate items are each selected.
        CType(List, ListBox).SetSelected(i, True)
      Next
    End Sub

    Public Shared Sub InvertSelectionInList(ByRef List As Object)
      Dim Item As Object

      For i As Integer = 0 To CType(List, ListBox).Items.Count - 1
        With CType(List, ListBox)
          ' Works by index, so duplicate items are each toggled once.
          .SetSelected(i, Not (.GetSelected(i)))
        End With
      Next
    End Sub

    Public Shared Sub ClearAllInList(ByRef List As Object)
      Dim i As Integer

      ' Works by index, so duplicate items are each cleared.
      For i = 0 To CType(List, ListBox).Items.Count - 1
        CType(List, ListBox).SetSelected(i, False)
      Next i
    End Sub

    Public Shared Function SelectComboItem(ByVal cmb As ComboBox, ByVal i As String) As Integer

      Dim counter As Integer = 0

      For Each oItem In cmb.Items
        ' Compares ToString text exactly and case-sensitively. The first match wins.
        If oItem.ToString = i Then
          cmb.SelectedIndex = counter
          Exit For
        Else
          counter = (counter + 1)
        End If
      Next

      ' With no match, SelectedIndex is unchanged, so this returns the earlier selection, or -1 if
      ' there was none.
      Return cmb.SelectedIndex
    End Function

    ''' <summary>
    ''' Returns the name of an ComboBox Item given a value.In C# you can do this by defining the
    ''' value as a string.
    ''' </summary>
    ''' <param name="cmb"></param>
    ''' <param name="i"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' New String in an ItemData Combobox box valued by an Integer       
    ''' Me.cmdCharset.Items.Add(CType(New Utils.QDItem("Unicode (Big Endian)", 1201), Utils.QDItem))
    ''' </remarks>
    Public Shared Function SelectComboItemFromItemData(ByVal cmb As ComboBox, ByVal i As Integer) As Integer

      Dim counter As Integer = 0

      For Each oItem In cmb.Items
        ' ItemData is resolved late-bound, so an item without it throws at run time.
        If oItem.ItemData = i Then
          cmb.SelectedIndex = counter
          Exit For
        Else
          counter = (counter + 1)
        End If
      Next
      Return cmb.SelectedIndex
    End Function

    Public Shared Function GetComboIndexFromItemData(ByVal cmb As ComboBox, ByVal i As Integer) As Integer

      Dim counter As Integer = 0

      For Each oItem In cmb.Items
        If oItem.ItemData = i Then
          ' On a match this also changes the selection, not just finds the index.
          cmb.SelectedIndex = counter
          Exit For
        Else
          counter = (counter + 1)
        End If
      Next

      Return cmb.SelectedIndex
    End Function

    Public Shared Sub CheckNumericKeypress(ByRef KeyAscii As Integer, Optional ByVal ValidString As String = "")

      ' An empty ValidString means digits only.
      ValidString = IIf(ValidString = "", "0123456789", ValidString)

      ' Backspace (8) and Enter (13) always pass. Any other rejected key is cleared to 0.
      If Not (KeyAscii = 8) AndAlso Not (KeyAscii = 13) AndAlso InStr(ValidString, Chr(KeyAscii)) = 0 Then
        KeyAscii = 0
      End If
    End Sub

#End Region

#Region "TEXTBOX"

    Public Shared Function GetItemData(ByVal Combobox As ComboBox, Optional ByVal DataItem As Integer = -1) As Integer

      With Combobox
        If .SelectedIndex > -1 Then
          Return .SelectedItem.ItemData
        ElseIf DataItem = -1 Then
          SelectFirstItemInComboBox(Combobox)
          Return .SelectedItem.ItemData
        Else
          ' With no selection, a supplied DataItem is returned unchanged.
          Return DataItem
        End If
      End With
    End Function

#End Region

#Region "LISTVIEW Functions"

    Public Shared Sub ResizeListViewColumns(ByVal Listview As Object)

      Dim Column As ColumnHeader

      For Each Column In CType(Listview, ListView).Columns
        ' -2 makes the ListView size each column to fit its header and contents.
        Column.Width = -2
      Next
    End Sub

#End Region

#Region "TREEVIEW Functions"

    ''' <summary>
    ''' Recurses once per tree level, and each Checked change can raise the TreeView's check events.
    ''' </summary>
    Public Shared Sub CheckTreeViewNodes(ByVal nNodes As TreeNodeCollection, Optional ByVal bCheck As Boolean = True)

      Dim tn As TreeNode

      For Each tn In nNodes
        tn.Checked = bCheck

        CheckTreeViewNodes(tn.Nodes, bCheck)
      Next
    End Sub

    ''' <summary>
    ''' This method will take a search string and attempt to locate it in a given treeview.
    ''' </summary>
    ''' <param name="sSearch">String to search for.</param>
    ''' <param name="tnlookIn">Collection of TreeNodes</param>
    ''' <param name="tvw">TreeView Control</param>
    ''' <param name="fProgress">Limits the search by the progress through the tree.</param>
    ''' <param name="MaxStep">Ending step</param>
    Public Shared Function FindNode(ByVal sSearch As String, _
                                    ByVal tnlookIn As TreeNodeCollection, _
                                    ByVal tvw As TreeView, _
                                    Optional ByVal fProgress As Boolean = True, _
                                    Optional ByVal ExactSearch As Boolean = True, _
                                    Optional ByVal MaxStep As TreeNode = Nothing) As TreeNode

      Dim tnNode As TreeNode
      Dim tnTemp As TreeNode
      Dim tnFound As TreeNode = Nothing
      Dim CurrentStep As Single

      ' Node text is lowered and trimmed in the same way, so even ExactSearch already ignores case
      ' and outer spaces.
      sSearch = sSearch.ToLower.Trim
      tnNode = Nothing

      'Update PBar
      If fProgress Then

        'If the client did make the initial call pass Nothing for FindNewNode
        If MaxStep Is Nothing Then

          ' In an empty tree this index is -1, which throws.
          MaxStep = tvw.Nodes(tvw.Nodes.Count - 1)
        End If

        'when updating progress bar, & calculate percent of data that is done
        'example:
        'if processing .4 or below, then keep processing
        'if progress/maxstep is .40 then stop processing
        CurrentStep = CSng(tvw.Nodes.IndexOf(tnlookIn(0)) / tvw.Nodes.IndexOf(MaxStep))
        If Single.IsNaN(CurrentStep) Then CurrentStep = 0
      End If

      For Each tnNode In tnlookIn

        ' The search is depth-first. A node is matched before its children, and an earlier
        ' sibling's subtree is searched before later siblings.
        If (CompareCollators(tnNode.Text.ToLower.Trim, False, sSearch, 1, 1, Globalization.CompareOptions.None) = 0 _
          AndAlso ExactSearch) OrElse _
             (CompareCollators(tnNode.Text.ToLower.Trim, False, sSearch, 1, 1, Globalization.CompareOptions.IgnoreCase) = 0 _
          AndAlso Not ExactSearch) Then

          tnFound = tnNode
          Exit For
        Else

          'If We have Any Children and we are less than 40% done with the traversal then continue to search
          If tnNode.Nodes.Count > 0 AndAlso _
             (fProgress = False OrElse _
             (fProgress AndAlso CurrentStep <= 0.4)) Then

            tnTemp = FindNode(sSearch, tnNode.Nodes, tvw, fProgress, ExactSearch, MaxStep)
            If Not (tnTemp Is Nothing) Then

              tnFound = tnTemp
              Exit For
            Else

              tnNode = Nothing
            End If
          End If
        End If
      Next

      Return tnFound
    End Function

#End Region

#Region "Clipboard and Files"

    ''' <summary>
    ''' Puts text on the clipboard; an empty text clears it.
    ''' </summary>
    Private Shared Sub CopyToClipboard(ByVal text As String)
      If String.IsNullOrEmpty(text) Then
        Clipboard.Clear()
      Else
        Clipboard.SetText(text)
      End If
    End Sub

    ''' <summary>
    ''' Writes text to path, replacing what the file held.
    ''' </summary>
    Private Shared Sub WriteFile(ByVal path As String, ByVal text As String)
      File.WriteAllText(path, text)
    End Sub

    ''' <summary>
    ''' Compares text1 from its start1-th character with text2 from its start2-th character (both
    ''' counted from 1) under options, in the current culture or, with invariantCulture, the
    ''' invariant one. 0 means equal, as String.Compare.
    ''' </summary>
    Private Shared Function CompareCollators(ByVal text1 As String, ByVal invariantCulture As Boolean, ByVal text2 As String, _
                                             ByVal start1 As Integer, ByVal start2 As Integer, _
                                             ByVal options As Globalization.CompareOptions) As Integer
      Dim culture As Globalization.CultureInfo = If(invariantCulture, Globalization.CultureInfo.InvariantCulture, Globalization.CultureInfo.CurrentCulture)
      Return culture.CompareInfo.Compare(text1, start1 - 1, text2, start2 - 1, options)
    End Function

#End Region

  End Class

End Namespace
