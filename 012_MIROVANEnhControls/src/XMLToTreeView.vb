Imports System.ComponentModel
Imports System.Xml
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Public Class XMLToTreeView
    Inherits XMLViewerSettings

    Private blnIsUpdating As Boolean

    Shared Sub New()
        LicenseManager.Validate(GetType(XMLToTreeView))
    End Sub

    Public Property IsUpdating() As Boolean
        Get
            Return blnIsUpdating
        End Get
        Set(ByVal value As Boolean)
            blnIsUpdating = value
        End Set
    End Property

    Public Sub LoadXML(ByVal xmlString As String, ByVal tViewer As TreeView, Optional ByVal bAppend As Boolean = True)
        Dim xmlDoc As New XmlDocument

        ' With no resolver, external DTDs and entities are not fetched while loading.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.LoadXml(xmlString)
        LoadXML(xmlDoc, tViewer, bAppend)

    End Sub

    Public Sub LoadFile(ByVal pathFile As String, ByVal tViewer As TreeView, Optional ByVal bAppend As Boolean = True)
        Dim xmlDoc As New XmlDocument

        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(pathFile)
        LoadXML(xmlDoc, tViewer, bAppend)

    End Sub

    Public Sub LoadXML(ByVal xmlDoc As XmlDocument, ByVal tViewer As TreeView, Optional ByVal bAppend As Boolean = True)
        ' BeginUpdate and IsUpdating stay in effect until EndUpdate below.
        tViewer.BeginUpdate()
        blnIsUpdating = True


        If (bAppend = True AndAlso tViewer.Nodes.Count > 0) Then
            ' The document goes in as one node after the existing ones, holding its own nodes.
            LoadXML(xmlDoc, tViewer.Nodes(tViewer.Nodes.Add(New XmlTreeNode(xmlDoc, Me))).Nodes)
            ' This is True only for an odd ChildNodes.Count. For 3, CInt(1.5) = 2, which is not
            ' 1.5.
            If CInt(xmlDoc.ChildNodes.Count / 2) <> ((xmlDoc.ChildNodes.Count / 2)) Then
                If xmlDoc.ChildNodes.Count = 1 Then
                    ' Do nothing if there is only one node, since it was already added in Add.
                Else
                    ' If the node is odd, it is not done again: it was added once above,
                    ' and adding it again would duplicate its nodes.
                End If
            End If
        Else
            ' Unless appending, the existing tree nodes are cleared first, so the tree shows only
            ' this document's top-level nodes.
            If Not bAppend Then tViewer.Nodes.Clear()
            LoadXML(xmlDoc, tViewer.Nodes)
        End If
        blnIsUpdating = False
        tViewer.EndUpdate()

    End Sub

    Public Sub LoadXML(ByVal xmlNodeParent As XmlNode, ByVal tNodes As TreeNodeCollection)
        Dim makedNode As XmlTreeNode

        ' Each node is added before its children. An exception on one node is logged and the loop
        ' moves on, so earlier siblings and any partial subtree remain.
        For Each newXmlNode As XmlNode In xmlNodeParent
            Try
                makedNode = New XmlTreeNode(newXmlNode, Me)
                tNodes.Add(makedNode)

                ' If node has child node, recursion...
                ' otherwise, list text data, and end tag node.
                If (newXmlNode.HasChildNodes) Then
                    AddChildNodes(newXmlNode, makedNode)

                End If

            Catch ex As Exception
                Debug.WriteLine(String.Format("Node: {0} with value: {1} is not a child.", CType(newXmlNode.NodeType, String), newXmlNode.Value))

            End Try

        Next

    End Sub

    Private Sub AddChildNodes(ByVal xmlNode As XmlNode, ByVal tNode As TreeNode)
        Dim tNodes As TreeNodeCollection

        tNodes = tNode.Nodes

        ' If node has child node, recursion...
        ' otherwise, list text data, and end tag node.
        If (xmlNode.HasChildNodes) Then
            LoadXML(xmlNode, tNodes)
        End If

    End Sub

End Class
