#Region " Imports "


Imports System.Drawing.Text
Imports System.Data.OleDb
Imports System.Windows.Forms.Design
Imports System.ComponentModel

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataReportEngine.ReportConstants
Imports MIROVAN.DataReportEngine.Utility
Imports MIROVAN.DataReportEngine.TabularData
Imports MIROVAN.DataReportEngine.Printing
Imports VB = Microsoft.VisualBasic
Imports System.Runtime

#End Region 'Imports

Namespace DataReportDesigner
Partial Public Class ReportDesignerForm
    Inherits Form
    Implements UtilityLibrary.IMRUClient

#Region " Methods "

#Region " Event Handlers "

    Private Sub OnStandardReportsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnShapeSelectClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerShown()
    End Sub

    Private Sub OnFunctionsReferenceMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnIntegratedToolScriptsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnUserMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnUserCustomizeMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnContactMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnNewPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDeletePageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnSelectPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnManagePagesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnUseEditBufferMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnSortPageItemMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignPreferencesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditReportItemFolder(ByVal context As ITypeDescriptorContext, ByVal editorService As IWindowsFormsEditorService, ByRef folder As ReportItemFolder, ByRef result As DialogResult)
    End Sub

    Private Sub OnRestoreFormattingMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerFormClosed()
    End Sub

    Private Sub OnDesignerFormClosing()
    End Sub

    Private Sub OnReportLayoutPropertyGridResize(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerResize()
    End Sub

    Private Sub OnPrintCurrentPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshFormatter()
    End Sub

    Private Sub ResetFormatter()
    End Sub

    Private Sub UpdateFormatter()
    End Sub

    Private Sub OnPrintPreviewAllPagesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnPrintAllPagesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnPageLayoutMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnPageSetupMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ApplyPageSetup()
    End Sub

    Private Sub OnPrintSetupMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnPrintPreviewMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnPrintMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ClearPrintFormatter()
    End Sub

    Private Sub OnSubreportMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnReportFolderMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshReportFolders()
    End Sub

    Private Sub OnPrintButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Sub PrintReport()
    End Sub

    Private Sub PreparePrint()
    End Sub

    Private Sub EditShapeText(ByVal editorService As IWindowsFormsEditorService, ByRef shapeText As ReportShapeText, ByRef result As DialogResult)
    End Sub

    Private Sub OnTextButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnTextSelectMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnCalendaringButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnCalendaringSelectMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnBarCodeButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnImageButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnTableButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditCalendaring(ByVal editorService As IWindowsFormsEditorService, ByRef calendaring As ReportCalendaring, ByRef result As DialogResult)
    End Sub

    Private Sub OnTableSelectMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnReportPartButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnCsvCodeMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditBarCode(ByVal editorService As IWindowsFormsEditorService, ByRef barCode As ReportBarCode, ByRef result As DialogResult)
    End Sub

    Private Sub EditQRCode(ByVal editorService As IWindowsFormsEditorService, ByRef qrCode As ReportQRCode, ByRef result As DialogResult)
    End Sub

    Private Sub OnDataWindowsPrintClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditCustomShape(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub OnTextEditorButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub EditAnnotationText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub OnScriptEditorButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnJavascriptEditorClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshScriptEditor()
    End Sub

    Private Sub OnSubreportTestMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnSubreportReportMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnWizardClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnComboKeysMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnResetFiltersMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnLoadLocalFileMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnFindAppReportClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnIntegratedReportsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerFunctionsReferenceMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerIntegratedToolScriptsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerContactMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnAddNewPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDeleteCurrentPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerSelectPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerSortPageItemsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerDesignPreferencesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerPrintCurrentPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerPageLayoutMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick1(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshDesigner()
    End Sub

    Private Sub EditExpressionText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub EditScriptText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub UpdateDesignerView(Optional ByVal refreshAll As Boolean = False)
    End Sub

    Private Sub InitializeDesignerState()
    End Sub

    Private Sub OnMenuItemClick2(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick3(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick4(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ResetDesignerState()
    End Sub

    Private Sub OnMenuItemClick5(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick6(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick7(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick8(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick9(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick10(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshToolbars()
    End Sub

    Private Sub RefreshMenus()
    End Sub

    Private Sub RefreshStatus()
    End Sub

    Private Sub EditNoteText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub EditImage(ByVal editorService As IWindowsFormsEditorService, ByRef image As Image, ByRef result As DialogResult)
    End Sub

    Private Sub EditTextWithSize(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult, ByVal multiline As Boolean, ByVal editorSize As Size)
    End Sub

#End Region 'Event Handlers

#End Region ' Methods 

End Class

#Region " RDLCItemCopy "

''' <summary>
''' Instances of this class carry copied report items from one designer window to another. Because
''' it is marked Serializable, every field must be serializable too, including whatever ReportItems
''' holds, or serialization throws a SerializationException at copy time. Any new property added
''' here falls under the same rule.
''' </summary>
<Serializable()> _
Public Class ReportItemCopy
#Region " Properties "

    ''' <summary>
    ''' This is an auto-implemented property, so its serialized backing field is named _ReportItems.
    ''' Binary serialization matches fields by name, so renaming this property means data written
    ''' under the old name no longer deserializes into it.
    ''' </summary>
    Public Property ReportItems As ReportItems

    ''' <summary>
    ''' Declared as Long, a 64-bit integer, so it can hold a window handle value from either a
    ''' 32-bit or a 64-bit process without truncation. Narrowing it to Integer would lose the high
    ''' bits on 64-bit builds. The same naming rule applies here: its backing field is _FormHandle.
    ''' </summary>
    Public Property FormHandle As Long

#End Region ' Properties

End Class

#End Region ' RDLCItemCopy


End Namespace
