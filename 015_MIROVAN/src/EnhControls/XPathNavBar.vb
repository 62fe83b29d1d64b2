' A navigation bar for an XMLTreeView. It shows an XPath for the tree's selected node and lets the
' user move the selection to the root, to a sibling, or to the first or last sibling. It also
' takes a typed XPath and selects the matching node. Each move changes the tree's selection, then
' UpdatePosition rebuilds the text box from it, then XPathChanged is raised with that text.
' ExecuteXPath resolves the text against XmlDocument, selects the linked tree node and raises
' XPathNavigated and then XPathChanged. The host sets XmlDocument and XmlTreeView; until the tree
' is set, navigation methods return without effect.
Imports MIROVAN.LinqExtensions.XPathFoundation
Imports System.Xml.XPath

Namespace EnhControls
Public Class XPathNavBar

    ' Declarations
    Private m_XmlDocument As Xml.XmlDocument
    ''' <summary>
    ''' Source of the selection that every navigation and path-building method reads and changes;
    ''' Nothing disables them all.
    ''' </summary>
    Private m_XmlTreeView As XMLTreeView
    ''' <summary>
    ''' Carries the text box contents at the moment of raising, whether typed by the user or rebuilt
    ''' from the selection.
    ''' </summary>
    Public Event XPathChanged(sender As Object, e As XPathChangedEventArgs)
    Public Event XPathNavigated(sender As Object, e As XPathNavigatedEventArgs)

#Region "Properties"

    Public ReadOnly Property XPath As String
        Get
            Return txtXPath.Text
        End Get
    End Property

    Public Property XmlDocument As Xml.XmlDocument
        Get
            Return m_XmlDocument
        End Get
        Set(value As Xml.XmlDocument)
            m_XmlDocument = value
        End Set
    End Property

    Public Property XmlTreeView As XMLTreeView
        Get
            Return m_XmlTreeView
        End Get
        Set(value As XMLTreeView)
            m_XmlTreeView = value
        End Set
    End Property

#End Region

#Region "Functions"

    ''' <summary>
    ''' Public entry that raises XPathChanged with the current text; used by the Go button and at
    ''' the end of ExecuteXPath.
    ''' </summary>
    Public Sub ApplyChanges()
        Raise_XPathChanged()
    End Sub

#End Region

#Region "Subs"

    Private Sub Raise_XPathChanged()
        RaiseEvent XPathChanged(Me, New XPathChangedEventArgs(txtXPath.Text))
    End Sub

    ''' <summary>
    ''' Brings the visible buttons in line with the selection. Next and Previous show only when the
    ''' selected node has a sibling that way. With no tree the copy button keeps its current
    ''' visibility; with a tree but no selection it is hidden as well.
    ''' </summary>
    Public Sub SetNavOptions()
        If m_XmlTreeView Is Nothing Then
            lblRoot.Visible = False
            lblNext.Visible = False
            lblPrevious.Visible = False
            Exit Sub
        End If

        If m_XmlTreeView.SelectedNode Is Nothing Then
            lblNext.Visible = False
            lblPrevious.Visible = False
            lblRoot.Visible = False
            btnCopyXPath.Visible = False
            Exit Sub
        End If
        lblRoot.Visible = True
        ' Resets the root icon to its idle image, matching what MouseLeave restores.
        lblRoot.Image = My.Resources.root_16_shadow

        btnCopyXPath.Visible = True

        If m_XmlTreeView.SelectedNode.NextNode Is Nothing Then
            lblNext.Visible = False
        Else
            lblNext.Visible = True
        End If

        If m_XmlTreeView.SelectedNode.PrevNode Is Nothing Then
            lblPrevious.Visible = False
        Else
            lblPrevious.Visible = True
        End If
    End Sub

    Private Sub Line_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Line.Paint

    End Sub

    Private Sub XPathNavBar_BackColorChanged(sender As Object, e As System.EventArgs) Handles Me.BackColorChanged
        ' The separator line takes a lighter shade of the bar colour, so it follows every colour
        ' change, including the one made in Load.
        Line.BorderColor = ControlPaint.Light(Me.BackColor, 0.2)
    End Sub

    ''' <summary>
    ''' Leaves a 3 pixel margin at the top and bottom. A bar height of 26 gives 20, which matches
    ''' the designer heights. The navigation arrows follow the root and copy buttons and the text
    ''' box takes the rest of the bar up to Go, so it can be typed into in a narrow bar too.
    ''' </summary>
    Public Sub SizeControl()
        txtXPath.Height = Me.Height - (3 * 2)
        btnGo.Height = Me.Height - (3 * 2)
        btnCopyXPath.Height = Me.Height - (3 * 2)
        lblNext.Left = btnCopyXPath.Right + 3
        lblPrevious.Left = lblNext.Right + 3
        ' The text box starts 3 pixels after Previous and stops 3 pixels before Go, hence the 6
        ' subtracted. With Previous.Right at 90 and Go.Left at 300 it gets Left 93 and Width 204.
        ' Math.Max keeps the width at 0 when the bar is too narrow.
        txtXPath.SetBounds(lblPrevious.Right + 3, txtXPath.Top, Math.Max(0, btnGo.Left - lblPrevious.Right - 6), txtXPath.Height)
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub lblNext_Click(sender As Object, e As System.EventArgs) Handles lblNext.Click
        NextNode()
    End Sub

    Private Sub lblPrevious_Click(sender As Object, e As System.EventArgs) Handles lblPrevious.Click
        PreviousNode()
    End Sub

    Private Sub lblRoot_Click(sender As Object, e As System.EventArgs) Handles lblRoot.Click
        RootNode()
    End Sub

    Private Sub lblRoot_MouseEnter(sender As Object, e As System.EventArgs) Handles lblRoot.MouseEnter
        lblRoot.Image = My.Resources.root_16
    End Sub

    Private Sub lblRoot_MouseLeave(sender As Object, e As System.EventArgs) Handles lblRoot.MouseLeave
        lblRoot.Image = My.Resources.root_16_shadow
    End Sub

    Private Sub XPathNavBar_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        SizeControl()
    End Sub

    Private Sub XPathNavBar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim mn As MainForm = GetMainForm()
        Me.BackColor = mn.VeryLightColor()
        Me.Line.BorderColor = mn.VeryDarkColor()
        ' This fixed grey replaces the theme colour set two lines up. When the colour actually
        ' changes, BackColorChanged also replaces the border colour set above.
        BackColor = Color.FromArgb(235, 235, 235)
    End Sub

    ''' <summary>
    ''' The text passed in survives only when the parameterless overload exits early because the
    ''' tree has no XmlDocument; otherwise it is overwritten with the path computed from the
    ''' selection.
    ''' </summary>
    Public Sub UpdatePosition(ByVal e As String)
        If m_XmlTreeView Is Nothing Then Exit Sub

        SetNavOptions()
        txtXPath.Text = e

        Me.UpdatePosition()
    End Sub

    Public Sub UpdatePosition()
        If m_XmlTreeView Is Nothing Then Exit Sub
        If m_XmlTreeView.XmlDocument Is Nothing Then Exit Sub

        Dim sXPath As String = ""

        If m_XmlTreeView Is Nothing Then Exit Sub

        ' An empty tree leaves the text box blank.
        If m_XmlTreeView.Nodes.Count = 0 Then
            sXPath = ""
        Else
            sXPath = FindXPathEndingAt(m_XmlTreeView.SelectedNode, "/")

            ' The path from the selection is evaluated, and its first match is compared with the
            ' document element by OuterXml. If they differ, the root name is prefixed unless the
            ' selected node carries the root's name; for example, /book[2] under root catalog
            ' becomes //catalog/book[2]. Otherwise the root name is indexed with FindIndexTo.
            If m_XmlTreeView.XmlDocument.SelectNodes(sXPath).Item(0).OuterXml <> m_XmlTreeView.XmlDocument.DocumentElement.OuterXml Then
                If m_XmlTreeView.SelectedNode.Text <> m_XmlTreeView.XmlDocument.DocumentElement.Name Then
                    sXPath = "//" & m_XmlTreeView.XmlDocument.DocumentElement.Name & sXPath
                Else
                    sXPath = "//" & m_XmlTreeView.XmlDocument.DocumentElement.Name & "["
                    sXPath += FindIndexTo(m_XmlTreeView.SelectedNode) & "]"
                End If

            Else
                sXPath = "//" & m_XmlTreeView.XmlDocument.DocumentElement.Name & "["
                sXPath += FindIndexTo(m_XmlTreeView.SelectedNode) & "]"
            End If
        End If

        txtXPath.Text = sXPath
    End Sub

    Public Sub ClearXPath()
        txtXPath.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Enter raises XPathChanged even for an empty text box, unlike the Go button.
    ''' </summary>
    Private Sub txtXPath_KeyUp(sender As Object, e As KeyEventArgs) Handles txtXPath.KeyUp
        If e.KeyCode = Keys.Enter Then
            Raise_XPathChanged()
        End If
    End Sub

    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        If txtXPath.Text <> String.Empty Then
            ApplyChanges()
        End If
    End Sub

    ''' <summary>
    ''' Three guards must all pass before anything is selected. The expression must yield an element
    ''' through LINQ to XML on a fresh parse of the tree's document, and a nonempty node list from
    ''' XmlDocument. Expressions matching only attributes or text therefore change nothing and raise
    ''' no events.
    ''' </summary>
    Public Sub ExecuteXPath(ByVal e As String)

        If m_XmlDocument Is Nothing Then
            Exit Sub
        End If

        If m_XmlDocument.DocumentElement Is Nothing Then
            Exit Sub
        End If

        If m_XmlTreeView Is Nothing Then
            Exit Sub
        End If

        Dim objXDE = m_XmlTreeView.XmlDocument.DocumentElement

        Dim xdo = XDocument.Parse(m_XmlTreeView.XmlDocument.OuterXml)
        Dim xdl

        If e = "" Then
            Exit Sub
        Else
            xdl = (From match As XElement In xdo.XPathSelectElements(e)).FirstOrDefault
        End If

        If xdl Is Nothing Then Exit Sub

        Dim xmlnl = m_XmlDocument.SelectNodes(e)

        If xmlnl Is Nothing Then
            Exit Sub
        Else
            If xmlnl.Count = 0 Then
                Exit Sub
            End If
        End If

        ' Only the first match in document order is used.
        Dim objXNA = m_XmlDocument.SelectNodes(e).Item(0)
        ' The tree node that shows the match; Nothing when the tree shows another document.
        Dim linkednode As TreeNode = objXNA.LinkedNode

        ' Selects the first top-level node whose full path TreeNodeByPath can resolve, so the tree
        ' has a selection even when the match has no linked node.
        For Each N As TreeNode In m_XmlTreeView.Nodes
            If TreeNodeByPath(N.FullPath) IsNot Nothing Then
                m_XmlTreeView.SelectedNode = N
                Exit For
            End If
        Next

        Dim fullpath As String = ""

        If linkednode Is Nothing Then
            ' Fallback path from the root name and the match's index, e.g. /catalog[3] when
            ' FindIndexTo gives 3; it is looked up with TreeNodeByPath below.
            fullpath = "/" & objXDE.Name & "[" & FindIndexTo(objXNA) & "]"
        Else
            fullpath = linkednode.FullPath
        End If

        Dim tn As TreeNode = If(linkednode, TreeNodeByPath(fullpath))

        If tn IsNot Nothing Then
            m_XmlTreeView.SelectedNode = tn
        End If


        ' XPathNavigated is raised before XPathChanged, so listeners see the new selection first.
        RaiseEvent XPathNavigated(Me, New XPathNavigatedEventArgs(m_XmlTreeView))
        ApplyChanges()
    End Sub

    Private Sub btnCopyXPath_Click(sender As Object, e As EventArgs) Handles btnCopyXPath.Click
        If m_XmlTreeView Is Nothing Then Exit Sub
        If m_XmlTreeView.SelectedNode Is Nothing Then Exit Sub
        ' Top-level nodes have no parent, so nothing is copied for them.
        If m_XmlTreeView.SelectedNode.Parent Is Nothing Then Exit Sub

        Clipboard.Clear()

        Clipboard.SetText(FindXPathEndingAt(m_XmlTreeView.SelectedNode, "/"))
    End Sub

    Private Sub lblNext_MouseEnter(sender As Object, e As System.EventArgs) Handles lblNext.MouseEnter
        lblNext.Image = My.Resources.full_arrow
    End Sub

    Private Sub lblNext_MouseLeave(sender As Object, e As System.EventArgs) Handles lblNext.MouseLeave
        lblNext.Image = My.Resources.full_arrow
    End Sub

#End Region

    ''' <summary>
    ''' Goes to the root: the top-level node above the selection, or the first node if there is
    ''' no selection.
    ''' </summary>
    Public Sub RootNode()
        Dim dir As TreeNode

        If m_XmlTreeView IsNot Nothing Then
            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                dir = m_XmlTreeView.SelectedNode
                Do While dir.Parent IsNot Nothing
                    dir = dir.Parent
                Loop
                m_XmlTreeView.SelectedNode = dir

            Else
                If m_XmlTreeView.Nodes.Count > 0 Then
                    m_XmlTreeView.SelectedNode = m_XmlTreeView.Nodes.Item(0)
                End If
            End If

            ' The text is rebuilt before raising, so XPathChanged carries the path of the new
            ' selection.
            UpdatePosition()

            If m_XmlTreeView.SelectedNode Is Nothing Then
                ClearXPath()
            Else
                Raise_XPathChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next sibling, or selects the first top-level node when nothing is selected. At
    ''' the last sibling the selection stays put, yet the path is still rebuilt and the event raised
    ''' again.
    ''' </summary>
    Public Sub NextNode()
        Dim dir As TreeNode

        If m_XmlTreeView IsNot Nothing Then
            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                dir = m_XmlTreeView.SelectedNode.NextNode
                If dir IsNot Nothing Then m_XmlTreeView.SelectedNode = dir
            Else
                If m_XmlTreeView.Nodes.Count > 0 Then
                    m_XmlTreeView.SelectedNode = m_XmlTreeView.Nodes.Item(0)
                End If
            End If

            UpdatePosition()

            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                Raise_XPathChanged()
            Else
                ClearXPath()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors NextNode toward the previous sibling; at the first sibling the selection is
    ''' unchanged but the event still fires.
    ''' </summary>
    Public Sub PreviousNode()
        Dim dir As TreeNode

        If m_XmlTreeView IsNot Nothing Then
            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                dir = m_XmlTreeView.SelectedNode.PrevNode
                If dir IsNot Nothing Then m_XmlTreeView.SelectedNode = dir
            Else
                If m_XmlTreeView.Nodes.Count > 0 Then
                    m_XmlTreeView.SelectedNode = m_XmlTreeView.Nodes.Item(0)
                End If
            End If

            UpdatePosition()

            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                Raise_XPathChanged()
            Else
                ClearXPath()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selects the first child of the selected node's parent. A top-level selection has no parent,
    ''' so it is left as is. The parent contains at least the current node, so Item(0) always
    ''' exists.
    ''' </summary>
    Public Sub FirstNode()
        Dim dir As TreeNodeCollection

        If m_XmlTreeView IsNot Nothing Then
            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                If m_XmlTreeView.SelectedNode.Parent IsNot Nothing Then
                    dir = m_XmlTreeView.SelectedNode.Parent.Nodes
                    If dir IsNot Nothing Then m_XmlTreeView.SelectedNode = dir.Item(0)
                End If
            Else
                If m_XmlTreeView.Nodes.Count > 0 Then
                    m_XmlTreeView.SelectedNode = m_XmlTreeView.Nodes.Item(0)
                End If
            End If

            UpdatePosition()

            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                Raise_XPathChanged()
            Else
                ClearXPath()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the last child of the selected node's parent; for example, with four siblings it
    ''' picks Item(3). A top-level selection stays where it is, and with no selection the first
    ''' top-level node is chosen.
    ''' </summary>
    Public Sub LastNode()
        Dim dir As TreeNodeCollection

        If m_XmlTreeView IsNot Nothing Then
            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                If m_XmlTreeView.SelectedNode.Parent IsNot Nothing Then
                    dir = m_XmlTreeView.SelectedNode.Parent.Nodes
                    If dir IsNot Nothing Then
                        If dir.Count > 0 Then
                            m_XmlTreeView.SelectedNode = dir.Item(dir.Count - 1)
                        End If
                    End If
                End If
            Else
                If m_XmlTreeView.Nodes.Count > 0 Then
                    m_XmlTreeView.SelectedNode = m_XmlTreeView.Nodes.Item(0)
                End If
            End If

            UpdatePosition()

            If m_XmlTreeView.SelectedNode IsNot Nothing Then
                Raise_XPathChanged()
            Else
                ClearXPath()
            End If
        End If
    End Sub

    Private Sub btnCopyXPath_Click_1(sender As Object, e As EventArgs)
        If m_XmlTreeView Is Nothing Then Exit Sub
        If m_XmlTreeView.SelectedNode Is Nothing Then Exit Sub

        Dim objSelectedTreeNode As System.Windows.Forms.TreeNode = m_XmlTreeView.SelectedNode
        Dim sMatch As String = ""

        Do While Not objSelectedTreeNode Is Nothing
            If TypeOf objSelectedTreeNode Is XMLTreeNode Then
                Dim objXMLTreeNode As XMLTreeNode = objSelectedTreeNode
                If objXMLTreeNode.XmlElement IsNot Nothing Then
                    sMatch = objXMLTreeNode.XmlElement.OuterXml
                End If

                If objXMLTreeNode.XmlText IsNot Nothing Then
                    sMatch = objXMLTreeNode.XmlText.OuterXml
                End If

                If sMatch <> "" Then
                    Clipboard.SetText(sMatch)
                    Exit Sub
                End If

                Exit Sub
            Else
                Exit Sub
            End If
        Loop
    End Sub
End Class
End Namespace
