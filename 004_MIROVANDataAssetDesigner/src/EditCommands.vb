Imports System.Windows.Forms

''' <summary>
''' The Edit commands (Undo, Redo, Cut, Copy, Paste, Delete, Select All) of the designer windows'
''' menus, tool bars and context menus, on the control they act on, and their XML data trees' items.
''' </summary>
Public NotInheritable Class EditCommands

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The control an Edit command acts on: the one its context menu was opened on, else the
    ''' window's focused one; within a text editor control, its text box.
    ''' </summary>
    Public Shared Function Target(ByVal sender As Object, ByVal window As Form) As Control
        Dim menu As ContextMenuStrip = TryCast(DirectCast(sender, ToolStripItem).Owner, ContextMenuStrip)
        Dim found As Control = If(menu Is Nothing, Nothing, menu.SourceControl)
        If found Is Nothing Then found = window.ActiveControl
        Do While TypeOf found Is ContainerControl AndAlso DirectCast(found, ContainerControl).ActiveControl IsNot Nothing
            found = DirectCast(found, ContainerControl).ActiveControl
        Loop
        If found IsNot Nothing AndAlso Not TypeOf found Is TextBoxBase AndAlso Not TypeOf found Is DataGridView Then
            Dim boxes As New List(Of Control) From {found}
            For index As Integer = 0 To Integer.MaxValue
                If index >= boxes.Count Then Exit For
                If TypeOf boxes(index) Is TextBoxBase Then Return boxes(index)
                boxes.AddRange(boxes(index).Controls.OfType(Of Control)())
            Next
        End If
        Return found
    End Function

    ''' <summary>
    ''' Does the item's command (the first word of its text, after "Context Menu ") on a text box,
    ''' or Copy and Select All on a grid.
    ''' </summary>
    Public Shared Sub Run(ByVal target As Control, ByVal item As Object)
        Dim verb As String = DirectCast(item, ToolStripItem).Text.Replace("Context Menu ", "").Split(" "c)(0)
        Dim grid As DataGridView = TryCast(target, DataGridView)
        If grid IsNot Nothing Then
            If verb = "Select" Then grid.SelectAll()
            If verb = "Copy" AndAlso grid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then Clipboard.SetDataObject(grid.GetClipboardContent())
        End If
        Dim box As TextBoxBase = TryCast(target, TextBoxBase)
        If box Is Nothing Then Return
        Select Case verb
            Case "Undo" : box.Undo()
            Case "Redo" : If TypeOf box Is RichTextBox Then DirectCast(box, RichTextBox).Redo()
            Case "Cut" : If Not box.ReadOnly Then box.Cut()
            Case "Copy" : If box.SelectionLength > 0 Then box.Copy()
            Case "Paste" : If Not box.ReadOnly Then box.Paste()
            Case "Delete" : If Not box.ReadOnly Then box.SelectedText = ""
            Case "Select" : box.SelectAll()
        End Select
    End Sub

    ''' <summary>
    ''' An XML data tree's item, by its text: Expand XML and Collapse XML open or close the chosen
    ''' node, Expand All XML and Collapse All XML the whole tree; Copy Selected takes the chosen
    ''' node's text, Copy Node XML and Copy Node Text its XML or inner text.
    ''' </summary>
    Public Shared Sub TreeCommand(ByVal tree As TreeView, ByVal item As Object)
        Dim command As String = DirectCast(item, ToolStripItem).Text
        If command = "Expand All XML" Then tree.ExpandAll()
        If command = "Collapse All XML" Then tree.CollapseAll()
        Dim node As TreeNode = tree.SelectedNode
        If node Is Nothing Then Return
        If command = "Expand XML" Then node.Expand()
        If command = "Collapse XML" Then node.Collapse()
        If command.StartsWith("Copy Selected") Then Clipboard.SetText(node.Text)
        Dim xmlNode As Object = node
        If command = "Copy Node XML" Then Clipboard.SetText(If(xmlNode.XmlElement, xmlNode.XmlText).OuterXml)
        If command = "Copy Node Text" Then Clipboard.SetText(If(xmlNode.XmlElement, xmlNode.XmlText).InnerText)
    End Sub

End Class
