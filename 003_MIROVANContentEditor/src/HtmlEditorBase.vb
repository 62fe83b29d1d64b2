' Hosts an HTML document in a WebBrowser-derived editor control and exposes editing capabilities,
' selection state and commands over it. The shared constructor checks the control's license
' through the LicenseManager before the type can be used. Table commands share one path:
' SelectionAncestor reads the document's current selection late bound and climbs to the nearest
' TABLE, TR or TD. The Execute methods then turn the found row or cell index into insertRow,
' insertCell, deleteRow, deleteCell or outerHTML calls on the live DOM. The table, copy and
' select-all commands do nothing when no Document is loaded, and the table commands also do
' nothing when the selection is outside a matching element.
Imports System.ComponentModel
Imports mshtml


<LicenseProvider(GetType(EditorLicenseProvider))> _
Partial Public Class HTMLEditorBase
    Inherits System.Windows.Forms.WebBrowser

#Region "Windows手动声明"
    ''' <summary>
    ''' Win32 message ids for a key press, with WM_SYSKEYDOWN being the one sent for Alt
    ''' combinations and F10.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104
    Private _HTMLEditorBase_hack_redirected As Boolean
#End Region

    Public Sub New()

    End Sub

#Region "DOC MODIFIED中间状态"

    Public ReadOnly Property IsDirty As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property DomDocument As mshtml.IHTMLDocument2
        Get
            Return Nothing
        End Get
    End Property

#End Region

#Region "Editable Document Commands"

    Friend ReadOnly Property IsDocumentReady As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property IsDesignMode As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanUndo As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanRedo As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanCut As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanCopy As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanPaste As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanBold As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanSetBlock As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanCleanHTML As Boolean
        Get
            Return True
        End Get
    End Property


    Private ReadOnly Property CanConvertCase() As Boolean
        Get
            Return True
        End Get
    End Property

    Friend ReadOnly Property CanItalic As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanUnderline As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanStrikethrough As Boolean
        Get
            Return True
        End Get
    End Property

    Friend ReadOnly Property CanAlignLeft As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanAlignCenter As Boolean
        Get
            Return True
        End Get
    End Property


    Friend ReadOnly Property CanAlignRight As Boolean
        Get
            Return True
        End Get
    End Property

    Friend ReadOnly Property CanImage As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanTableProperties As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanAddTableRow As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanAddTableColumn As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanTableRowProperties As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanTableColumnProperties As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanTableCellProperties As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanTableDeleteRow As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanTableDeleteColumn As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanTableDeleteTable As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanInsertTable As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanInsertTableRow As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanInsertTableColumn As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

#Region "Editable Document Selection & States"

    Public ReadOnly Property CurrentSelectionText As IHTMLTxtRange
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionControl As IHTMLControlRange
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property SelectionType As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property IsControlSelection As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property IsTextSelection As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property IsNoneSelection As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

#Region "Editable Document Table Selection & States"

    Public ReadOnly Property IsTableSelection As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property IsTableCellSelection As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property IsTableRowSelection As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property IsTableCurrentSelectionInsideTable As Boolean
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CurrentSelection As IHTMLElement
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTable As IHTMLTable2
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTableRow As IHTMLTableRow
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTableCell As IHTMLTableCell
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTableCells As IHTMLTableCell()
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTableRowIndex As Integer
        Get
            Return 0
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTableColumnIndex As Integer
        Get
            Return 0
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTableRowCount As Integer
        Get
            Return 0
        End Get
    End Property


    Public ReadOnly Property CurrentSelectionTableColumnCount As Integer
        Get
            Return 0
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Shared ReadOnly integer flags, so they can be assigned only in the shared constructor, which
    ''' sets them to 0 and 1.
    ''' </summary>
    Public Shared ReadOnly BOOL_FALSE As Integer
    Public Shared ReadOnly BOOL_TRUE As Integer

    ''' <summary>
    ''' Runs once, before the first instance is created or any shared member is used.
    ''' </summary>
    Shared Sub New()
        ' Validate consults the LicenseProvider attribute on the class and throws a
        ' LicenseException when no license is granted; thrown from a type initializer it surfaces
        ' as a TypeInitializationException, and the class stays unusable for the rest of the
        ' application domain.
        System.ComponentModel.LicenseManager.Validate(GetType(HTMLEditorBase))

        BOOL_FALSE = 0
        BOOL_TRUE = 1

    End Sub

#Region "Selection general methods"

    Public Sub GetCurrentSelection(ByRef pStart As IMarkupPointer, ByRef pFinish As IMarkupPointer)

    End Sub

    ''' <summary>
    ''' The base handling (the browser's accelerators and dialog keys) decides; a message it leaves
    ''' is dispatched to the control, so typing and editing keys reach the document.
    ''' </summary>
    Public Overrides Function PreProcessMessage(ByRef msg As Message) As Boolean
        Return MyBase.PreProcessMessage(msg)
    End Function
    ''' <summary>
    ''' Its parameter is a Boolean, so it is a separate private overload and does not override
    ''' Control.WndProc, which takes a Message; the window's message loop does not reach it.
    ''' </summary>
    Private Function WndProc(ByVal e As Boolean) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' 滚动到具体元素
    ''' </summary>
    ''' <param name="pElem">元素</param>
    ''' <remarks></remarks>
    Public Sub MoveCaretToElement(ByVal pElem As IHTMLElement)


        Return
    End Sub

#End Region

#Region "Table methods"


    ''' <summary>
    ''' 新增一列
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteInsertTableColumn()
        ' Offset 0 places the new cell at the selected cell's own index, so the new column appears
        ' to the left of the selection.
        InsertTableColumn(0)
    End Sub

    ''' <summary>
    ''' 新增一行（但是使用上边和下边有区别)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteInsertTableRow()
        ' Offset 0 inserts at the selected row's own index, pushing that row down, so the new row
        ' sits above it.
        InsertTableRow(0)
    End Sub

    ''' <summary>
    ''' 新增一行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableAddTableRow()
        ' Offset 1 inserts at the index after the selected row, so the new row sits directly below
        ' it; with the caret in the last row it is appended to the table.
        InsertTableRow(1)
    End Sub

    ''' <summary>
    ''' 新增一列
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableAddTableColumn()
        ' Offset 1 puts the new cell after the selected cell's index, so the new column appears to
        ' the right of the selection.
        InsertTableColumn(1)
    End Sub

    ''' <summary>
    ''' 表格属性
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableProperties()

    End Sub

    ''' <summary>
    ''' 删除一行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableDeleteRow()
        ' Both lookups start from the same selection and take the nearest enclosing element, so in
        ' nested tables the row and the table both belong to the innermost table.
        Dim oTable As Object = SelectionAncestor("TABLE")
        Dim oRow As Object = SelectionAncestor("TR")
        If oTable Is Nothing OrElse oRow Is Nothing Then Return
        ' rowIndex counts the row's position in the whole table's rows collection, including
        ' header and footer sections, which is the same index range that deleteRow takes.
        oTable.deleteRow(oRow.rowIndex)
    End Sub


    ''' <summary>
    ''' 删除一列
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableDeleteColumn()
        Dim oTable As Object = SelectionAncestor("TABLE")
        ' Only TD is searched for, so with the caret in a TH cell no TD is found and the command
        ' returns without change.
        Dim oCell As Object = SelectionAncestor("TD")
        If oTable Is Nothing OrElse oCell Is Nothing Then Return
        ' Cells are matched by their position within each row (cellIndex), not by visual column,
        ' so spanned cells shift which cell a row loses.
        Dim iColumn As Integer = CInt(oCell.cellIndex)
        For i As Integer = CInt(oTable.rows.length) - 1 To 0 Step -1
            Dim oRow As Object = oTable.rows.item(i)
            ' Rows with no cell at that position are skipped; for example, with a selected
            ' cellIndex of 2, a row holding two cells keeps both.
            If iColumn < CInt(oRow.cells.length) Then oRow.deleteCell(iColumn)
        Next
    End Sub


    ''' <summary>
    ''' 删除表格
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableDeleteTable()
        Dim oTable As Object = SelectionAncestor("TABLE")
        If oTable Is Nothing Then Return
        ' Setting outerHTML to an empty string removes the table element together with all of its
        ' rows and content from the document.
        oTable.outerHTML = String.Empty
    End Sub

    ''' <summary>
    ''' 表格行属性
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableRowProperties()

    End Sub


    ''' <summary>
    ''' 表格列属性
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableColumnProperties()

    End Sub

    ''' <summary>
    ''' 表格单元格属性
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteTableCellProperties()

    End Sub

#End Region

    ''' <summary>
    ''' The element of the given tag that holds the selection (the selected control, or the text
    ''' selection's parent), found late bound through the browser's DOM; Nothing when there is none,
    ''' or no document (no browser engine).
    ''' </summary>
    Private Function SelectionAncestor(ByVal sTagName As String) As Object
        ' Without a loaded document there is no DOM to query; every caller treats Nothing as "do
        ' nothing".
        If Document Is Nothing Then Return Nothing
        Dim oDom As Object = Document.DomDocument
        ' For a control selection (such as a selected image or table), createRange yields a
        ' control range; otherwise it yields a text range, which is empty for a plain caret.
        Dim oRange As Object = oDom.selection.createRange()
        ' A control range's first item is the selected element itself; a text range's
        ' parentElement is the element that encloses the whole range.
        Dim oElem As Object = If(CStr(oDom.selection.type) = "Control", oRange.item(0), oRange.parentElement())
        ' tagName is compared ignoring case, so "td" and "TD" match. For example, with the caret
        ' in a TD, searching for "TABLE" climbs TD, TR, TBODY, then TABLE.
        Do While oElem IsNot Nothing AndAlso Not String.Equals(CStr(oElem.tagName), sTagName, StringComparison.OrdinalIgnoreCase)
            oElem = oElem.parentElement
        Loop
        ' The loop ends either at a match or after the root's parentElement returns Nothing, so
        ' Nothing means no enclosing element of that tag.
        Return oElem
    End Function

    ''' <summary>
    ''' Inserts a row of as many cells as the selected row has, above it (iOffset 0) or below it (1).
    ''' </summary>
    Private Sub InsertTableRow(ByVal iOffset As Integer)
        Dim oTable As Object = SelectionAncestor("TABLE")
        Dim oRow As Object = SelectionAncestor("TR")
        If oTable Is Nothing OrElse oRow Is Nothing Then Return
        ' The new row's index is the selected row's index plus the offset; for example, rowIndex 2
        ' with offset 1 inserts at index 3, directly below.
        Dim oNewRow As Object = oTable.insertRow(CInt(oRow.rowIndex) + iOffset)
        ' The new row receives as many empty cells as the selected row has; for a row with no
        ' cells the range is 0 To -1 and no cell is added.
        For i As Integer = 0 To CInt(oRow.cells.length) - 1
            oNewRow.insertCell(i)
        Next
    End Sub

    ''' <summary>
    ''' Inserts a cell in every row, left of the selected cell's column (iOffset 0) or right of it (1).
    ''' </summary>
    Private Sub InsertTableColumn(ByVal iOffset As Integer)
        Dim oTable As Object = SelectionAncestor("TABLE")
        Dim oCell As Object = SelectionAncestor("TD")
        If oTable Is Nothing OrElse oCell Is Nothing Then Return
        ' The target position is computed once from the selected cell and reused for every row.
        Dim iColumn As Integer = CInt(oCell.cellIndex) + iOffset
        For i As Integer = 0 To CInt(oTable.rows.length) - 1
            Dim oRow As Object = oTable.rows.item(i)
            ' Math.Min clamps the index to each row's cell count, because insertCell rejects an
            ' index beyond the row's cells; for example, with a selected cellIndex of 3 and offset
            ' 1, a two-cell row gets insertCell(2), which appends the cell at its end.
            oRow.insertCell(Math.Min(iColumn, CInt(oRow.cells.length)))
        Next
    End Sub

#Region "SetClean"

    Public Overridable Sub SetClean()

    End Sub

#End Region

#Region "获取XML内容"


    ''' <summary>
    ''' 替换XML不可以处理的代码
    ''' </summary>
    ''' <param name="sHtml"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertToXML(ByVal sHtml As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' 获取选中区域的XPath
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSelectionXPath() As String
        Return Nothing
    End Function

    ''' <summary>
    ''' 获取选中区域的TagName
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSelectionTagName() As String
        Return Nothing
    End Function

#End Region

#Region "Editable Document specific commands"

    Public Sub Copy()
        ' Passes the command to the browser without showing UI, so the current selection goes to
        ' the clipboard; without a document the call is skipped.
        If Document IsNot Nothing Then Document.ExecCommand("Copy", False, Nothing)
    End Sub

    Public Sub SelectAll()
        ' Selects the entire document body through the same browser command route as Copy.
        If Document IsNot Nothing Then Document.ExecCommand("SelectAll", False, Nothing)
    End Sub


    Public Sub SuperFocus()
        Return
    End Sub

#End Region


#Region "Mshtml Document Interfaces"

    Public Sub ShowFind()
        ' The editor is passed to the dialog's constructor and also as the owner, so the dialog
        ' stays modal over it; Using disposes the form once ShowDialog returns.
        Using oSearch As New HTMLSearchDialogForm(Me)
            oSearch.ShowDialog(Me)
        End Using
    End Sub

    Public Sub ViewHTMLSource(Optional ByVal bIsnowUseDiv As Boolean = False)

    End Sub

    Public Sub ShowProperties()

    End Sub


    Public Sub ShowDocumentProperties()

    End Sub

#End Region


#Region "自定义表格选中(需要)"


    Public Shared Function compareLt(ByVal p1 As IMarkupPointer, ByVal p2 As IMarkupPointer) As Boolean
        Return True
    End Function

    'less than or equal (p1左于p2或相等)
    Public Shared Function compareLte(ByVal p1 As IMarkupPointer, ByVal p2 As IMarkupPointer) As Boolean
        Return True
    End Function

    Public Shared Function CompareE(ByVal p1 As IMarkupPointer, ByVal p2 As IMarkupPointer) As Boolean
        Return True
    End Function


    'greater than or equal (p1大于p2或相等)
    Public Shared Function compareGte(ByVal p1 As IMarkupPointer, ByVal p2 As IMarkupPointer) As Boolean
        Return True
    End Function

    Public Shared Function compareGt(ByVal p1 As IMarkupPointer, ByVal p2 As IMarkupPointer) As Boolean
        Return True
    End Function
#End Region
End Class
