' Lets engine code that has no UI of its own ask the host application to show dialogs, such as a
' migration warning or one of the designer value editors. A caller invokes the matching On*
' method, which raises a shared event; each subscribed handler runs in turn and writes its results
' back through the ByRef arguments, so the caller reads the edited value and the DialogResult from
' its own variables once the call returns. Handlers must be attached to the shared events before
' any On* call. If nothing is attached, the call does nothing and every ByRef argument keeps the
' value the caller passed in. ActiveForm is one process-wide value, not per instance.
Imports System.Security.Permissions
Imports System.Windows.Forms.Design
Imports MIROVAN.UtilityLibrary

Imports MIROVAN.DataURIHelper
Imports MIROVAN.ContentConvertor

Public Class EventSink

    ''' <summary>
    ''' Shared, so one form reference is seen by every caller in the process; EventSink never reads
    ''' or writes it itself.
    ''' </summary>
    Public Shared Property ActiveForm As Form

#Region "Event Sink: Show Migration Warning"

    ''' <summary>
    ''' answer is ByRef so the handler can report which button the user pressed; the caller has to
    ''' preset it because it stays unchanged when no handler is attached.
    ''' </summary>
    Public Shared Event ShowMigrationWarning(message As String, caption As String, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Mapping Editor"

    ''' <summary>
    ''' The mapping is passed ByRef, so a handler may swap in a whole new DataSourceMapping object
    ''' rather than only editing the one it was given.
    ''' </summary>
    Public Shared Event OpenDataMappingEditor(editorService As IWindowsFormsEditorService, ByRef currentMapping As DataSourceMapping, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Query Editor"

    ''' <summary>
    ''' textData goes in as the current query text and comes back holding whatever text the handler
    ''' leaves in it.
    ''' </summary>
    Public Shared Event OpenDataQueryEditor(editorService As IWindowsFormsEditorService, ByRef textData As String, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open XSLT Editor"

    Public Shared Event OpenDataXSLTEditor(editorService As IWindowsFormsEditorService, ByRef textData As String, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Expression Editor"

    Public Shared Event OpenExpressionEditor(editorService As IWindowsFormsEditorService, ByRef textData As String, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Data Formatting Editor"

    ''' <summary>
    ''' As with the other editor events, editorService is passed through untouched for the handler
    ''' to use, and itemFormat may be replaced outright.
    ''' </summary>
    Public Shared Event OpenDataFormattingEditor(editorService As IWindowsFormsEditorService, ByRef itemFormat As DataColumnFormat, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Data Index Editor"

    Public Shared Event OpenDataItemIndexEditor(editorService As IWindowsFormsEditorService, ByRef itemIndex As DataItemIndex, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Filter Editor"

    Public Shared Event OpenDataTableFilterEditor(editorService As IWindowsFormsEditorService, ByRef itemFilter As DataTableFilter, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Distinct Editor"

    Public Shared Event OpenDataTableDistinctEditor(editorService As IWindowsFormsEditorService, ByRef itemDistinct As DataTableDistinct, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Data Manipulator Editor"

    Public Shared Event OpenDataManipulatorEditor(editorService As IWindowsFormsEditorService, ByRef itemManipulator As DataManipulator, ByRef answer As DialogResult)

#End Region

#Region "Event Sink: Open Package File Editor"

    ''' <summary>
    ''' A DataFPKBuilderWrite is what gets edited here; FileItem entries in the FileItems collection
    ''' are the per-file settings such a package editor works on.
    ''' </summary>
    Public Shared Event OpenFilePackageEditor(editorService As IWindowsFormsEditorService, ByRef filePackage As DataFPKBuilderWrite, ByRef answer As DialogResult)

#End Region

#Region "Raise"

    ''' <summary>
    ''' RaiseEvent passes the caller's own variable, so after several handlers run, answer holds
    ''' whatever the last handler wrote to it.
    ''' </summary>
    Public Shared Sub OnShowMigrationWarning(message As String, caption As String, ByRef answer As DialogResult)

        RaiseEvent ShowMigrationWarning(message, caption, answer)

    End Sub

    ''' <summary>
    ''' Listed out of declaration order; each On* method pairs with exactly one event by name, so
    ''' order does not matter.
    ''' </summary>
    Public Shared Sub OnOpenExpressionEditor(editorService As IWindowsFormsEditorService, ByRef textData As String, ByRef answer As DialogResult)

        RaiseEvent OpenExpressionEditor(editorService, textData, answer)

    End Sub

    Public Shared Sub OnOpenDataMappingEditor(editorService As IWindowsFormsEditorService, ByRef currentMapping As DataSourceMapping, ByRef answer As DialogResult)

        RaiseEvent OpenDataMappingEditor(editorService, currentMapping, answer)

    End Sub

    Public Shared Sub OnOpenDataQueryEditor(editorService As IWindowsFormsEditorService, ByRef textData As String, ByRef answer As DialogResult)

        RaiseEvent OpenDataQueryEditor(editorService, textData, answer)

    End Sub

    Public Shared Sub OnOpenDataXSLTEditor(editorService As IWindowsFormsEditorService, ByRef textData As String, ByRef answer As DialogResult)

        RaiseEvent OpenDataXSLTEditor(editorService, textData, answer)

    End Sub

    Public Shared Sub OnOpenDataFormattingEditor(editorService As IWindowsFormsEditorService, ByRef itemFormat As DataColumnFormat, ByRef answer As DialogResult)

        RaiseEvent OpenDataFormattingEditor(editorService, itemFormat, answer)

    End Sub

    Public Shared Sub OnOpenDataItemIndexEditor(editorService As IWindowsFormsEditorService, ByRef itemIndex As DataItemIndex, ByRef answer As DialogResult)

        RaiseEvent OpenDataItemIndexEditor(editorService, itemIndex, answer)

    End Sub

    Public Shared Sub OnOpenDataTableFilterEditor(editorService As IWindowsFormsEditorService, ByRef itemFilter As DataTableFilter, ByRef answer As DialogResult)

        RaiseEvent OpenDataTableFilterEditor(editorService, itemFilter, answer)

    End Sub

    Public Shared Sub OnOpenDataTableDistinctEditor(editorService As IWindowsFormsEditorService, ByRef itemDistinct As DataTableDistinct, ByRef answer As DialogResult)

        RaiseEvent OpenDataTableDistinctEditor(editorService, itemDistinct, answer)

    End Sub

    Public Shared Sub OnOpenDataManipulatorEditor(editorService As IWindowsFormsEditorService, ByRef itemManipulator As DataManipulator, ByRef answer As DialogResult)

        RaiseEvent OpenDataManipulatorEditor(editorService, itemManipulator, answer)

    End Sub

    ''' <summary>
    ''' With no subscriber, filePackage and answer come back exactly as given, so the caller cannot
    ''' tell a cancelled edit from a missing handler unless it presets answer to a value no handler
    ''' returns.
    ''' </summary>
    Public Shared Sub OnOpenFilePackageEditor(editorService As IWindowsFormsEditorService, ByRef filePackage As DataFPKBuilderWrite, ByRef answer As DialogResult)

        RaiseEvent OpenFilePackageEditor(editorService, filePackage, answer)

    End Sub


#End Region

End Class
