Imports MIROVAN.DataAssetEngine

''' <summary>
''' Select Data Outputs database objects form
''' </summary>
''' <remarks></remarks>
Public Class frmSelectDataOutputs

#Region "Class Scope Declarations"
    ''' <summary>
    ''' Boolean value to determine when the data is bound, this is used
    ''' to control sorting of the lsvItems listview control
    ''' </summary>
    ''' <remarks></remarks>
    Private mBoundData As Boolean
    ''' <summary>
    ''' Reference to a DataStore object if passed in at design time
    ''' </summary>
    ''' <remarks></remarks>
    Private mDataStore As DataAssetEngine.DataStore
    ''' <summary>
    ''' Reference to a DataOutputs collection object if passed in at design time
    ''' </summary>
    ''' <remarks></remarks>
    Private mDataOutputs As DataAssetEngine.DataOutputs
    ''' <summary>
    ''' Reference to a enumerator object holding the searched for list of 
    ''' objects to display, this is for objects other than DataOutputs
    ''' </summary>
    ''' <remarks></remarks>
    Private mEnumerator As IEnumerable

    ''' <summary>
    ''' Property to get or set the searched for list of objects
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SelectedItems As IEnumerable
        Get
            ' Holds whatever Search last stored: a de-duplicated DataOutput array when any
            ' DataOutput was found, otherwise the raw result list. It is not the same as
            ' lsvItems.SelectedItems.
            Return mEnumerator
        End Get
        Set(ByVal value As IEnumerable)
            mEnumerator = value
        End Set
    End Property

    Public WithEvents AppEvents As AppEvents
#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Search(Me.txtName.Text, Me.txtReference.Text)
    End Sub

    Private Sub frmSelectDataOutputs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' After the form closes, SelectedItems returns Nothing, so callers must read it before
        ' closing the form.
        mEnumerator = Nothing
        mDataStore = Nothing
        ' Setting a WithEvents field to Nothing unhooks any handlers bound to it with Handles.
        AppEvents = Nothing
    End Sub

    ''' <summary>
    ''' When the form is loaded, check the startup connection object
    ''' and mark the data as bound
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSelectDataOutputs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'OUT: check the startup connection object
        Me.mDataStore = AppData.DataAssetStore
        If Me.lsvItems.Columns.Count = 0 Then Me.lsvItems.Columns.Add("Name", 300)
        If IsNothing(Me.mDataStore) Then
            MessageBox.Show("Startup Connection Object is invalid, application will now shutdown!", "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Application.Exit does not end this method, so the lines below still run before
            ' shutdown.
            Application.Exit()
        End If

        Me.mBoundData = True

    End Sub

    Public Function Search(Optional ByVal name As String = "", Optional ByVal ref As String = "") As Boolean

        'OUT: null entry, just exit
        If String.IsNullOrEmpty(name) AndAlso String.IsNullOrEmpty(ref) Then
            ' This stops the search only when both values are empty; either one alone is enough.
            ' txtReference is read-only, so searches started from this form usually send an empty
            ' reference.
            MessageBox.Show("Filter is Empty - Please enter in a search value!", "Empty Search Filter", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        'OUT: Reset collection in case of prior search
        If Not IsNothing(Me.mDataOutputs) Then Me.mDataOutputs.Clear()

        'OUT: Set to nothing in case of prior search
        Me.mEnumerator = Nothing

        'OUT: Reset user entered criteria
        Me.txtName.Text = String.Empty
        ' The boxes are cleared before the search runs. The search uses the name and ref
        ' parameters, which already hold the entered values.
        Me.txtReference.Text = String.Empty


        ' Both option flags are passed on as they are. The designer checks neither radio button,
        ' so both can be False until the user picks one.
        Dim rsltList = mTimedMethod( _
           Function() As List(Of Object)

               'OUT: redim the array to hold the.designcollection object
               Dim args(0) As Object

               'OUT: set value into array
               args(0) = mDataStore

               'OUT: return value from search method
               Return SearchDatastore( _
                                                                                args, _
                                                                                name, _
                                                                                ref, _
                                                                                Me.optSearchAnd.Checked, _
                                                                                Me.optSearchOr.Checked, _
                                                                                False, _
                                                                                True)
           End Function)

        'OUT: Get results back
        Me.mEnumerator = rsltList

        'OUT: CHECK to see if the Enumerable is nothing if so display a messagebox and exit the sub
        If IsNothing(Me.mEnumerator) Then

            ' This covers only a result of Nothing. An empty list skips this message and Search
            ' returns True with no rows added.
            MessageBox.Show("No matching results were found.", _
                            "No Results", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return False

        End If

        'OUT: check to see what objects are in the returned enumerator
        If (Me.mEnumerator.OfType(Of DataAssetEngine.DataOutput)).Count > 0 Then

            'OUT: create a generic list of the specific type being searched for
            Dim List As New Generic.List(Of DataAssetEngine.DataOutput)

            ' Contains compares with Equals, so a DataOutput returned twice is kept once, at its
            ' first position. Each check scans the list, so the cost grows with the square of the
            ' result count. If no DataOutput is found, mEnumerator keeps the raw result.
            For Each itm In mEnumerator.OfType(Of DataAssetEngine.DataOutput)

                'OUT: add the item to the list
                If Not List.Contains(itm) Then List.Add(itm)

            Next

            'OUT: set the values back into the enumerator object
            mEnumerator = List.ToArray

        End If


        If Not IsNothing(Me.mEnumerator) Then

            'OUT: fill the listview collection up with the data found based on the objects found prior
            For Each dts As DataAssetEngine.DataOutput In mEnumerator.OfType(Of DataAssetEngine.DataOutput)

                'OUT: call method to add the search results to the listview and the collection
                AddSearchResult(dts)

            Next

        End If

        ' True means the search ran, not that any row was added to the list view.
        Return True

    End Function

    Private Sub AddSearchResult(ByVal ObjectToSearch As DataAssetEngine.DataOutput)
        Me.AddListViewItem(ObjectToSearch, New ListViewItem(ObjectToSearch.OutputName) With {.Tag = ObjectToSearch})
    End Sub

    ''' <summary>
    ''' Runs the search and shows how long it took.
    ''' </summary>
    Private Function mTimedMethod(ByVal method As Func(Of List(Of Object))) As List(Of Object)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Dim result As List(Of Object) = method()
        Me.Text = "Select Data Outputs (" & watch.ElapsedMilliseconds & " ms)"
        Return result
    End Function

    ''' <summary>
    ''' The store's outputs whose name and/or reference hold the given text (an empty text is no
    ''' condition); Nothing when none fits.
    ''' </summary>
    Private Function SearchDatastore(ByVal args() As Object, ByVal name As String, ByVal ref As String, ByVal searchAnd As Boolean, ByVal searchOr As Boolean, ByVal caseSensitive As Boolean, ByVal partialMatch As Boolean) As List(Of Object)
        Dim fits As Func(Of String, String, Boolean) = Function(value, text) Not String.IsNullOrEmpty(text) AndAlso If(partialMatch, InStr(value, text, If(caseSensitive, CompareMethod.Binary, CompareMethod.Text)) > 0, String.Equals(value, text, If(caseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)))
        Dim found As New List(Of Object)
        For Each output As DataAssetEngine.DataOutput In DirectCast(args(0), DataAssetEngine.DataStore).DataOutputs
            Dim byName As Boolean = fits(output.OutputName, name), byReference As Boolean = fits(output.Reference, ref)
            If If(searchAnd AndAlso Not searchOr, (byName OrElse String.IsNullOrEmpty(name)) AndAlso (byReference OrElse String.IsNullOrEmpty(ref)), byName OrElse byReference) Then found.Add(output)
        Next
        Return If(found.Count = 0, Nothing, found)
    End Function

    Private Sub InvertSelectedItemsInListview(ByVal list As MIROVAN.EnhControls.EnhListView)
        For Each item As ListViewItem In list.Items
            item.Selected = Not item.Selected
        Next
    End Sub

    ''' <summary>
    ''' This method will add a listview item to the listview
    ''' </summary>
    ''' <param name="ObjectToAdd"></param>
    ''' <remarks></remarks>
    Private Sub AddListViewItem(ByVal ObjectToAdd As DataAssetEngine.DataOutput, ByVal itm As ListViewItem)

        'OUT: Add the object to the listview
        Me.lsvItems.Items.Add(itm)

    End Sub

    ''' <summary>
    ''' This method can be used to repopulate the grids and context menus
    ''' when called from the main datastores form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RepopulateLists()

        'OUT: repopulate the gridviews
        RefreshDataOutputs()

    End Sub

    ''' <summary>
    ''' Method to iterate over existing objects and refresh their data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshDataOutputs()

        'OUT: Set mDataStores declaration incase this is invoked from the Datastores main window
        If Not IsNothing(Me.mDataOutputs) Then

            If Me.mDataOutputs.Count > 0 Then

                Dim ds As New DataAssetEngine.DataOutput

                For i As Integer = 0 To Me.mDataOutputs.Count - 1

                    ' Every entry in mDataOutputs must be a DataOutput. Any other type throws
                    ' InvalidCastException here.
                    ds = DirectCast(Me.mDataOutputs.Item(i), DataAssetEngine.DataOutput)

                    'OUT: Look for the item in the grid
                    For j As Integer = 0 To Me.lsvItems.Items.Count - 1

                        ' Every list view item's Tag must hold a DataOutput. A Tag of another type
                        ' throws InvalidCastException, and an empty Tag makes the Equals call
                        ' below fail.
                        Dim dts As DataAssetEngine.DataOutput = DirectCast(Me.lsvItems.Items(j).Tag, DataAssetEngine.DataOutput)

                        If dts.Equals(ds) Then

                            ' This leaves only the inner loop. The outer loop moves on to the next
                            ' output.
                            Exit For

                        End If

                    Next

                Next

            End If

        End If

    End Sub

    Private Sub RefreshEvents()

    End Sub

    Private Sub lsvItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvItems.DoubleClick
    End Sub

    Private Sub RefreshListItems()

        'OUT: Set mDataStores declaration incase this is invoked from the Datastores main window
        If Not IsNothing(Me.mDataOutputs) Then

            If Me.mDataOutputs.Count > 0 Then

                Dim ds As New DataAssetEngine.DataOutput

                For i As Integer = 0 To Me.mDataOutputs.Count - 1

                    ' The same Tag and type rules apply as in RefreshDataOutputs.
                    ds = DirectCast(Me.mDataOutputs.Item(i), DataAssetEngine.DataOutput)

                    'OUT: Look for the item in the grid
                    For j As Integer = 0 To Me.lsvItems.Items.Count - 1

                        Dim dts As DataAssetEngine.DataOutput = DirectCast(Me.lsvItems.Items(j).Tag, DataAssetEngine.DataOutput)

                        If dts.Equals(ds) Then

                            Exit For

                        End If

                    Next

                Next

            End If

        End If

    End Sub

    Private Sub CheckSelection()

        'OUT: Check to see if there are no selection instances and exit
        If Me.lsvItems.SelectedItems.Count = 0 Then Exit Sub

        'OUT: Check for multiple selection objects
        If Me.lsvItems.SelectedItems.Count > 1 Then

            'OUT: Holds value of multiple selections
        Else

            'OUT: Holds value of single selection

        End If

    End Sub

    Private Sub ReceiveSelections()

        If Not IsNothing(Me.mDataOutputs) Then

        End If

    End Sub

    Private Sub SelectListContextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectListContextMenuItem.Click, btnSelect.Click
        ' The chosen outputs are handed back through SelectedItems.
        If Me.lsvItems.SelectedItems.Count = 0 Then Exit Sub
        Me.mEnumerator = Me.lsvItems.SelectedItems.Cast(Of ListViewItem).Select(Function(i) DirectCast(i.Tag, DataAssetEngine.DataOutput)).ToArray
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllToolStripMenuItem.Click

    End Sub

    Private Sub GetSelectedOutput()

        ' This acts only when exactly one item is selected. lsvItems also has MultiSelect turned
        ' off.
        If Me.lsvItems.SelectedItems.Count <> 1 Then Exit Sub

        Dim selectedObj As DataAssetEngine.DataOutput = DirectCast(Me.lsvItems.SelectedItems.Item(0).Tag, DataAssetEngine.DataOutput)

    End Sub

    Private Sub cmdNewSearch_Click(sender As Object, e As EventArgs) Handles cmdNewSearch.Click
        Me.txtName.Text = String.Empty
        Me.txtReference.Text = String.Empty
    End Sub

    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
    End Sub

    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
        ' Enter in the name box runs the same search as the Search button.
        If e.KeyCode = Keys.Enter Then Search(Me.txtName.Text, Me.txtReference.Text)
    End Sub

    Private Sub ListContextMenu_Opening(sender As Object, e As EventArgs) Handles ListContextMenu.Opening
        ' Refresh is offered only when the list holds at least one item.
        Me.RefreshListContextMenuItem.Enabled = (Me.lsvItems.Items.Count > 0)
    End Sub

    Private Sub MenuItem6_Click(sender As Object, e As EventArgs) Handles RefreshListContextMenuItem.Click
    End Sub

    Private Sub ListContextMenuItem12_Click(sender As Object, e As EventArgs) Handles ListContextMenuItem12.Click

        'OUT: loop through all of the items in the listview control and invert selections
        Me.InvertSelectedItemsInListview(Me.lsvItems)

    End Sub

    Private Sub optSearchAnd_CheckedChanged(sender As Object, e As EventArgs) Handles optSearchAnd.CheckedChanged

    End Sub

    Private Sub optSearchOr_CheckedChanged(sender As Object, e As EventArgs) Handles optSearchOr.CheckedChanged

    End Sub

    ''' <summary>
    ''' This does the same job as ListContextMenuItem12_Click. Change both together.
    ''' </summary>
    Private Sub InvertSelectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvertSelectionToolStripMenuItem.Click

        'OUT: loop through all of the items in the listview control and invert selections
        Me.InvertSelectedItemsInListview(Me.lsvItems)

    End Sub

    Private Sub UpdateToolbarState()

    End Sub

End Class
