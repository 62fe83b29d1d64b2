Imports MIROVAN.ContentEditor.ExtraMethods
Imports MIROVAN.DrawingLibrary
Imports MIROVAN.EnhControls

<System.ComponentModel.LicenseProvider(GetType(LicenseM))>
Public Class InsertFieldForm

    Public Property Fields As IEnumerable(Of Object)
    Public Property FieldType As FieldTypes
    Public Property ShowIcons As Boolean = True
    Public Property ShowValues As Boolean = True
    Public Property ShowDescription As Boolean = True
    Public Property SelectedField As String
    Public Property SelectedValue As String

    Private _increasedWidth As Boolean
    Private _increasedHeight As Boolean
    Private _resized As Boolean
    Private _sizeA As String
    Private _sizeB As String

    Shared Sub New()

        ' Runs once for the type, before the first instance is built; if the license check fails
        ' it throws, so the form cannot be created.
        System.ComponentModel.LicenseManager.Validate(GetType(InsertFieldForm))

    End Sub

    Public Sub LoadData()

        Try

            If lsvItems.Columns.Count = 0 Then SetColumnWidth()

            Select Case FieldType

                Case FieldTypes.Field
                    FillItems()
                Case FieldTypes.Function
                    FillItems()
                Case FieldTypes.Constant
                    FillItems()
                Case FieldTypes.Tag
                    FillItems()
                Case FieldTypes.Unit

                    FillItems()

                    With lsvItems

                        .ListViewItemSorter = ColumnComparer

                        'Set the sort order and sort the listview

                        .Sort()

                    End With

                Case FieldTypes.Data

                    FillItems()

                Case FieldTypes.Expression

                    FillItems()

            End Select

        Catch

        End Try

    End Sub


    ''' <summary>
    ''' Lists the fields, one item each, the field's text in the first column.
    ''' </summary>
    Private Sub FillItems()

        lsvItems.Items.Clear()

        If Fields IsNot Nothing Then
            For Each oField As Object In Fields
                lsvItems.Items.Add(Convert.ToString(oField)).Tag = oField
            Next
        End If

        StatusStripItemCount.Text = lsvItems.Items.Count & " items"

    End Sub

    Private Sub InsertFieldForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Every column gets the same width: 95, or 200 if the form's Name is InsertImageForm.
    ''' </summary>
    Private Sub ResizeListCloumns()

        Try

            With lsvItems

                For i As Integer = 0 To .Columns.Count - 1

                    'adjust column widths

                    .Columns(i).Width = IIf(Me.Name = "InsertImageForm", 200, 95)

                Next

            End With

        Catch
        End Try

    End Sub

    Private Sub Btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()    'close form

    End Sub


    Private Sub SetColumnWidth()

        Try

            With Me.lsvItems

                ' Clearing first means repeated calls never stack duplicate Value or Description
                ' columns.
                .Columns.Clear()  'clear current columns

                'Create Value and Description columns

                If ShowValues = True Then .Columns.Add("Value", -2, HorizontalAlignment.Left)
                ' A width of -2 sizes the column to its header text. If both flags are False, no
                ' columns are added and the count passed on is 0.
                If ShowDescription = True Then .Columns.Add("Description", -2, HorizontalAlignment.Left)

                'get number of columns

                Dim columns As Integer = .Columns.Count

                'calculate and set column widths

                Dim _sizes As String = CalcColumnWidths(lsvItems, columns)

                'refresh sizes

                _sizeA = _sizes
                ' Both sizes start from the same computed value.
                _sizeB = _sizes

            End With

        Catch

        End Try

    End Sub

    Public Sub ResizeListView()

        Try

            With Me.lsvItems

                'determine if items > current visable area

                If .TopItem IsNot Nothing Then

                    ' TopItem is set only when the list has items, so Count - 1 is at least 0
                    ' here.
                    Dim currentBottom As Integer = Me.lsvItems.GetItemRect(.Items(.Items.Count - 1).Index).Bottom

                    Dim maxBottom As Integer = .Bottom - 2

                    'if items extend past bottom-border
                    'enabled vertical scroll-bar

                    _increasedHeight = currentBottom > maxBottom

                    .Enable(False)


                    'set new listview width 
                    'include width of scroll-bars if visable
                    'set maximum width

                    Dim verticalScrollbarWidth As Integer = If(_increasedHeight, 15, 0)

                    ' A scrollbar adds 15 to the list width, e.g. 328 becomes 343, only while the
                    ' width minus that 15 stays under 665. The form gets the same 15 only while it
                    ' is under 700.
                    If (.Width - verticalScrollbarWidth) < 665 Then

                        .Width += verticalScrollbarWidth

                        'set new form width

                        If Me.Width < 700 Then Me.Width += verticalScrollbarWidth


                        _increasedWidth = True

                    End If

                End If

            End With


        Catch

        End Try

    End Sub

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        'set resized property
        'resize listviews columns

        If _resized = False Then ResizeListCloumns()

        _resized = True

    End Sub

    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Try

            ' As the dialog closes, the picked item is kept for the caller.
            If Not Me.Visible Then lsvItems_SelectedIndexChanged(lsvItems, EventArgs.Empty)

        Catch

        End Try

    End Sub


    Private Sub btnAbort_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

    End Sub

    Private Sub lsvItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The picked item is what the caller reads back; with none picked both are cleared.
        Dim oItem As ListViewItem = If(lsvItems.SelectedItems.Count > 0, lsvItems.SelectedItems(0), Nothing)
        SelectedField = If(oItem Is Nothing, Nothing, oItem.Text)
        SelectedValue = If(oItem Is Nothing OrElse oItem.SubItems.Count < 2, SelectedField, oItem.SubItems(1).Text)
        btnInsert.Enabled = oItem IsNot Nothing

    End Sub

    Private Sub ListView1_DoubleClick(ByVal ID As Integer) Handles lsvItems.ItemActivate

        Try

            ' The list raises ItemActivate for a double-click on an item, which is picked as OK
            ' picks it.
            If lsvItems.SelectedItems.Count > 0 Then btnOK.PerformClick()

        Catch

        End Try

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Insert Item picks the chosen item as OK does; Refresh lists the fields again; Print and
    ''' Print Preview print the list.
    ''' </summary>
    Private Sub ListItems_Click(sender As Object, e As EventArgs) Handles InsertItemToolStripMenuItem.Click, RefreshToolStripButton.Click, RefreshListContextMenu.Click, PrintToolStripButton.Click, btnPrintPreview.Click
        If sender Is InsertItemToolStripMenuItem AndAlso lsvItems.SelectedItems.Count > 0 Then btnOK.PerformClick()
        If sender Is RefreshToolStripButton OrElse sender Is RefreshListContextMenu Then LoadData()
        If sender Is PrintToolStripButton Then lsvItems.Print()
        If sender Is btnPrintPreview Then lsvItems.PrintPreview()
    End Sub

    Private Sub mnuListView_Opened(sender As Object, e As EventArgs)

    End Sub


    Private Sub ExportListToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CancelToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CancelToolStripMenuItem1.Click, ExitToolStripButton.Click

        Try

            Me.Close()

        Catch

        End Try

    End Sub


    ''' <summary>
    ''' RegExpr and Mixed have no Case in LoadData, so it does nothing for them.
    ''' </summary>
    Public Enum FieldTypes

        Field = 0
        [Function] = 1
        Constant = 2
        Tag = 3
        Unit = 4
        Data = 5
        Expression = 6
        RegExpr = 7
        Mixed = 8

    End Enum

End Class
