Imports System.Xml
Imports MIROVAN.EnhControls

''' <summary>
''' Checks that an XPathNavBar sharing an XMLTreeView's document turns the tree's selected node into
''' an XPath that selects that node, both in its XPath property and on the clipboard.
''' </summary>
Public Class MIROVANLibraryTests
    Inherits LicensedTest

    <Fact>
    Public Sub XPathNavBar_WritesTheXPathOfTheSelectedTreeNode()
        Dim document As New XmlDocument()
        document.LoadXml("<catalog><book><title>Alpha</title></book><book><title>Beta</title></book></catalog>")

        Using tree As New XMLTreeView(), bar As New XPathNavBar()
            tree.XmlDocument = document
            bar.XmlDocument = document
            bar.XmlTreeView = tree

            ' Root catalog, then its second book, then that book's title holding Beta.
            tree.SelectedNode = tree.Nodes(0).Nodes(1).Nodes(0)
            bar.UpdatePosition()

            ' Positions are one-based, so the second book gives book[2]; the root step carries no
            ' index.
            Assert.Equal("//catalog//book[2]/title[1]", bar.XPath)
            Assert.Equal("Beta", document.SelectSingleNode(bar.XPath).InnerText)

            ' The copy button copies the path of the selected child node, which selects it.
            bar.SetNavOptions()
            bar.btnCopyXPath.PerformClick()
            ' Unlike bar.XPath, the copied path starts at book, yet selects the same title.
            Assert.Equal("//book[2]/title[1]", Windows.Forms.Clipboard.GetText())
            Assert.Equal("Beta", document.SelectSingleNode(Windows.Forms.Clipboard.GetText()).InnerText)
        End Using
    End Sub

End Class
