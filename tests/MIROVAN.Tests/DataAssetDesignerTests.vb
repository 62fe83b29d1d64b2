Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

Public Class DataAssetDesignerTests
    Inherits LicensedTest

    ''' <summary>
    ''' Each leaf value becomes one flat root node whose text is its dotted path, with array
    ''' elements indexed in parentheses from zero. Objects and arrays get no node of their own, and
    ''' leaves keep document order.
    ''' </summary>
    <Fact>
    Public Sub JSonTreeView_ListsTheDottedPathOfEachValue()
        Using view As New JSonTreeView()
            view.LoadJson("{""order"":{""id"":7,""items"":[{""sku"":""A1"",""qty"":2},{""sku"":""B2""}]},""note"":""x""}")

            Assert.Equal(New String() {"order.id", "order.items(0).sku", "order.items(0).qty", "order.items(1).sku", "note"},
                         view.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            ' Indexing Nodes by a string looks up the node's Name, so the path is also the node's
            ' key, and Tag holds the leaf value.
            Assert.Equal("A1", view.Nodes("order.items(0).sku").Tag.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub HTMLDataReportViewer_BuildsTheReportOfATable()
        Dim table As New DataTable("Orders")
        table.Columns.Add("Item")
        ' The ampersand in the cell checks that cell text is HTML-encoded in the report.
        table.Rows.Add("A&B")
        Using viewer As New HTMLDataReportViewer()
            viewer.BuildReport(table)

            Assert.Contains("<th>Item</th>", viewer.HTMLContent)
            Assert.Contains("<td>A&amp;B</td>", viewer.HTMLContent)
        End Using
    End Sub

    <Fact>
    Public Sub HTMLDataReportViewer_TakesHeadingsAndAlignmentFromTheRowConfiguration()
        Dim table As New DataTable("Orders")
        table.Columns.Add("Qty")
        table.Rows.Add("3")
        ' Settings are keyed by column name. The header text replaces the column name, the
        ' alignment becomes an align attribute on both th and td, and Heading becomes the table
        ' caption.
        Dim config As New MIROVAN.DataReportEngine.TableRow With {.Heading = "Stock"}
        config.AddHeaderForField("Qty", "Quantity")
        config.AddAlignForField("Qty", MIROVAN.DataReportEngine.TableRow.HAlign.Right_Justify)
        Using viewer As New HTMLDataReportViewer With {.TableConfig = config}
            viewer.BuildReport(table)

            Assert.Contains("<caption>Stock</caption>", viewer.HTMLContent)
            Assert.Contains("<th align=""right"">Quantity</th>", viewer.HTMLContent)
            Assert.Contains("<td align=""right"">3</td>", viewer.HTMLContent)
        End Using
    End Sub

    <Fact>
    Public Sub frmSearchText_SelectsTheNextRowHoldingTheWord()
        Using list As New MIROVAN.EnhControls.EnhListView(), find As New frmSearchText()
            list.Items.Add("Totals")
            list.Items.Add("Counts")
            list.Items.Add("Subtotals")
            find.lsvItems = list
            find.FindText = "TOT"

            ' Matching ignores case by default, so "TOT" matches both "Totals" and "Subtotals".
            ' Each Search starts after the current selection and moves it there, clearing the item
            ' selected before.
            find.Search()
            Assert.True(list.Items(0).Selected)
            find.Search()
            Assert.False(list.Items(0).Selected)
            Assert.True(list.Items(2).Selected)

            ' With case honoured no item holds "TOT", so the selection stays where it was.
            find.IgnoreCase = False
            find.Search()
            Assert.True(list.Items(2).Selected)
        End Using
    End Sub

    <Fact>
    Public Sub frmFindText_FindNextMovesToTheNextMatch()
        Using host As New Form(), editor As New ICSharpCode.TextEditor.TextEditorControl(), find As New frmFindText()
            host.Controls.Add(editor)
            ' The editor sits in a shown form so its inner text area exists. Controls(0) is that
            ' area, and its SelectionStart gives where the match was selected.
            host.Show()
            editor.Text = "one two one"
            find.TextEditor = editor
            find.Show()
            find.cboWord.Text = "one"
            Dim box = DirectCast(editor.Controls(0), TextBoxBase)

            find.btn_FindNext.PerformClick()
            Assert.Equal(0, box.SelectionStart)
            find.btn_FindNext.PerformClick()
            ' The second "one" in "one two one" starts at offset 8, after "one two ".
            Assert.Equal(8, box.SelectionStart)
        End Using
    End Sub

End Class
