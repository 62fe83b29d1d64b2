Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.ContentEditor
Imports MIROVAN.UtilityLibrary

''' <summary>
''' The tests call HTMLToXML directly and drive TextComparerFilesForm through its own controls. They
''' check the converted markup as exact strings, and check that the comparer dialog's choices carry
''' over to the next instance of the form.
''' </summary>
Public Class ContentEditorTests
    Inherits LicensedTest

    <Fact>
    Public Sub HTMLToXML_TurnsHeadingsIntoMarkedDivsAndFontsIntoSpans()
        ' An h2 becomes a div with header="sub2" that wraps a plain div holding the heading text.
        ' A font element becomes a span that keeps its face attribute, as the exact expected
        ' string shows.
        Dim xml As String = MIROVAN.ContentEditor.DataConvertor.HTML.HTMLToXML(
            "<div><h2>Title</h2><font face=""Arial"">Body</font></div>")

        Assert.Equal("<div header=""sub2""><div>Title</div><span face=""Arial"">Body</span></div>", xml)
    End Sub

    <Fact>
    Public Sub HTMLToXML_TurnsStrongAndEmIntoBAndI()
        Dim xml As String = MIROVAN.ContentEditor.DataConvertor.HTML.HTMLToXML("<div><strong>Bold</strong> and <em>slanted</em></div>")

        Assert.Equal("<div><b>Bold</b> and <i>slanted</i></div>", xml)
    End Sub

    <Fact>
    Public Sub TextComparerFiles_CompareKeepsTheChosenFilesAndLevelForTheNextDialog()
        ' GetTempFileName creates both files, so the file boxes name paths that exist. The Finally
        ' deletes them even when an assertion fails.
        Dim file1 As String = Path.GetTempFileName()
        Dim file2 As String = Path.GetTempFileName()
        Try
            Using dialog As New TextComparerFilesForm()
                dialog.Show()
                dialog.Controls("txtFile1").Text = file1
                dialog.Controls("txtFile2").Text = file2
                ' Checking rbSlow is what makes DiffLevel read SlowPerfect after the compare. The
                ' radio button sits inside groupBox1, so it is looked up through that box's
                ' Controls.
                CType(dialog.Controls("groupBox1").Controls("rbSlow"), RadioButton).Checked = True
                ContentEditorDialogsTests.MessagesShownBy(Sub() CType(dialog.Controls("btnCompare"), Button).PerformClick())

                Assert.Equal(DialogResult.OK, dialog.DialogResult)
                Assert.Equal(file1, dialog.File1)
                Assert.Equal(file2, dialog.File2)
                Assert.Equal(DiffLevel.SlowPerfect, dialog.DiffLevel)
            End Using

            ' A new instance, made after the first one is disposed, must show the same two files
            ' and the rbSlow choice. So the choices outlive the instance that took them.
            Using reopened As New TextComparerFilesForm()
                reopened.Show()
                Assert.Equal(file1, reopened.Controls("txtFile1").Text)
                Assert.Equal(file2, reopened.Controls("txtFile2").Text)
                Assert.True(CType(reopened.Controls("groupBox1").Controls("rbSlow"), RadioButton).Checked)
            End Using
        Finally
            File.Delete(file1)
            File.Delete(file2)
        End Try
    End Sub

End Class
