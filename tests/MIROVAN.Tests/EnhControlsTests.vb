Imports System.Windows.Forms
Imports MIROVAN.EnhControls

Public Class EnhControlsTests
    Inherits LicensedTest

    <Fact>
    Public Sub XMLToTreeView_ShowsTheDocumentAsNestedNodes()
        Using tree As New TreeView()
            Dim loader As New XMLToTreeView()
            loader.LoadXML("<report><title>Sales</title><rows count=""2""/></report>", tree, False)

            Assert.Equal(1, tree.Nodes.Count)
            Dim report As TreeNode = tree.Nodes(0)
            Assert.Equal("report", report.Text)
            Assert.Equal(loader.ElementColor, report.ForeColor)
            Assert.Equal(New String() {"title", "rows"}, report.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Assert.Equal("Sales", report.Nodes(0).Nodes(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub StringLogicalComparer_SortsNumbersByValue()
        Dim names As String() = {"File10", "File9", "file2", "File009b", "File1"}
        Array.Sort(names, StringLogicalComparer.Default)
        Assert.Equal(New String() {"File1", "File9", "File009b", "File10", "file2"}, names)
    End Sub

End Class
