' Relays editing requests from the data asset engine to whatever UI code subscribes, so the engine
' can ask for a dialog without referencing the forms that show it. Each shared event has a
' matching On method that only raises it. The edited value and the DialogResult travel ByRef, so a
' handler writes back the new value and the user's choice, and the caller reads both after the
' call returns. Because the events and ActiveForm are Shared, subscriptions and the stored form
' apply to the whole process, not to an instance.
Imports System.Windows.Forms.Design

Namespace DataAssetEngine
Public Class EventSink

    ''' <summary>
    ''' Process-wide form reference, read and written only through ActiveForm; it starts as Nothing
    ''' and holds whatever form was assigned last.
    ''' </summary>
    Private Shared m_activeForm As Form
    ''' <summary>
    ''' Name and MigrationText are passed ByVal for display only; just DialogResult comes back to
    ''' the raiser.
    ''' </summary>
    Public Shared Event ShowMigrationWarning(ByVal Name As String, ByVal MigrationText As String, ByRef DialogResult As DialogResult)
    ''' <summary>
    ''' Handlers get the designer's IWindowsFormsEditorService to host their dialog, and replace
    ''' Expression in place when the user confirms.
    ''' </summary>
    Public Shared Event OpenExpressionEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef Expression As String, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataMappingEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef DataMapping As DataSourceMapping, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataQueryEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef Query As String, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataXSLTEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef XSLTData As String, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataFormattingEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef Formatting As DataColumnFormat, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataItemIndexEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef Index As DataItemIndex, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataTableFilterEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef Filter As DataTableFilter, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataTableDistinctEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef Filter As DataTableDistinct, ByRef DialogResult As DialogResult)
    Public Shared Event OpenDataManipulatorEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef Manipulator As DataManipulator, ByRef DialogResult As DialogResult)
    Public Shared Event OpenFilePackageEditor(ByVal Editor As Design.IWindowsFormsEditorService, ByRef FilePackage As MIROVAN.DataURIHelper.DataFPKBuilderWrite, ByRef DialogResult As System.Windows.Forms.DialogResult)

    ''' <summary>
    ''' Maps e to Name and p to MigrationText. With no handler attached, RaiseEvent does nothing and
    ''' s keeps the value the caller passed in, so whatever the caller seeds in s becomes the
    ''' result.
    ''' </summary>
    Public Shared Sub OnShowMigrationWarning(ByVal e As String, ByVal p As String, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent ShowMigrationWarning(e, p, s)
    End Sub

    ''' <summary>
    ''' With several handlers attached, each runs in subscription order and sees the p and s left by
    ''' the one before, so the last handler's values are what the caller gets back.
    ''' </summary>
    Public Shared Sub OnOpenExpressionEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As String, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenExpressionEditor(e, p, s)
    End Sub

    Public Shared Sub OnOpenDataMappingEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As DataSourceMapping, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataMappingEditor(e, p, s)
    End Sub

    Public Shared Sub OnOpenDataQueryEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As String, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataQueryEditor(e, p, s)
    End Sub

    Public Shared Sub OnOpenDataXSLTEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As String, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataXSLTEditor(e, p, s)
    End Sub
    Public Shared Sub OnOpenDataFormattingEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As DataColumnFormat, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataFormattingEditor(e, p, s)
    End Sub

    Public Shared Sub OnOpenDataItemIndexEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As DataItemIndex, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataItemIndexEditor(e, p, s)
    End Sub

    Public Shared Sub OnOpenDataTableFilterEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As DataTableFilter, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataTableFilterEditor(e, p, s)
    End Sub

    Public Shared Sub OnOpenDataTableDistinctEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As DataTableDistinct, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataTableDistinctEditor(e, p, s)
    End Sub

    Public Shared Sub OnOpenDataManipulatorEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As DataManipulator, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenDataManipulatorEditor(e, p, s)
    End Sub

    ''' <summary>
    ''' Because p is ByRef, a handler may replace the package builder object as a whole, not just
    ''' change its contents.
    ''' </summary>
    Public Shared Sub OnOpenFilePackageEditor(ByVal e As Design.IWindowsFormsEditorService, ByRef p As MIROVAN.DataURIHelper.DataFPKBuilderWrite, ByRef s As System.Windows.Forms.DialogResult)
        RaiseEvent OpenFilePackageEditor(e, p, s)
    End Sub

    ''' <summary>
    ''' No validation or change notification: assigning Nothing clears it, and any caller can
    ''' overwrite the form another caller stored.
    ''' </summary>
    Public Shared Property ActiveForm() As Form
        Get
            Return m_activeForm
        End Get
        Set(ByVal value As Form)
            m_activeForm = value
        End Set
    End Property
End Class
End Namespace
