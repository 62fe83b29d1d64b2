Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

Public Class DataAssetDesignerTests
    Inherits LicensedTest

    <Fact>
    Public Sub JSonTreeView_ListsTheDottedPathOfEachValue()
        Using view As New JSonTreeView()
            view.LoadJson("{""order"":{""id"":7,""items"":[{""sku"":""A1"",""qty"":2},{""sku"":""B2""}]},""note"":""x""}")

            Assert.Equal(New String() {"order.id", "order.items(0).sku", "order.items(0).qty", "note"},
                         view.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Assert.Equal("A1", view.Nodes("order.items(0).sku").Tag.ToString())
        End Using
    End Sub

End Class
