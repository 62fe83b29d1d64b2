' A wizard dialog for exporting data store connections. On load it prepares and fills a list view
' of connections, and the wizard's page-change events are routed to per-step handlers by comparing
' page names. A shared ProgressMin flag, when set, makes the next cancel or step handler clear it
' and skip its normal work, so that one event is absorbed. Leaving step 2 walks the checked items
' and resolves each connection's provider from the settings. Leaving step 3 forward marks the
' dialog OK and successful, while cancelling marks it Cancel and unsuccessful and closes it.
#Region "Imports"

Imports AE = MIROVAN.EnhControls
Imports C = MIROVAN.DataConnect.Configuration
Imports CO = MIROVAN.DataConnect.Core
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataConnect
Imports UL = MIROVAN.UtilityLibrary
Imports System.ComponentModel

#End Region

Namespace MIROVAN.DataConnect

    Public Class DataStoreExport

        ''' <summary>
        ''' One-shot flag: when it is True, the next cancel or step handler that checks it resets it
        ''' to False and does nothing else.
        ''' </summary>
        Dim ProgressMin As Boolean = False
        Dim ProgressMax As Boolean = False
        Dim isError As Boolean = False
        Dim _DataURI As DataURIHelper.DataXMLBuilderWrite
        Dim _Selection As Integer
        ''' <summary>
        ''' Starts True, so the dialog reports success unless the cancel path sets it to False.
        ''' </summary>
        Dim _Success As Boolean = True
        Dim _Settings As Configuration.Settings

        ''' <summary>
        ''' Runs once for the type, before the first instance is created; LicenseManager.Validate
        ''' throws a LicenseException when no valid license is granted, so construction then fails.
        ''' </summary>
        Shared Sub New()
            LicenseManager.Validate(GetType(DataStoreExport))
        End Sub

#Region "Form Shit"

#Region "DataURI"

        Public Property DataURI() As DataURIHelper.DataXMLBuilderWrite
            Get
                Return _DataURI
            End Get
            Set(ByVal value As DataURIHelper.DataXMLBuilderWrite)
                _DataURI = value
            End Set
        End Property

        Public Property Selection() As Integer
            Get
                Return _Selection
            End Get
            Set(ByVal value As Integer)
                _Selection = value
            End Set
        End Property

#End Region

        Public Property Success() As Boolean
            Get
                Return _Success
            End Get
            Set(ByVal value As Boolean)
                _Success = value
            End Set
        End Property

        Public Property Settings() As C.Settings
            Get
                Return Me._Settings
            End Get
            Set(ByVal value As C.Settings)
                Me._Settings = value
            End Set
        End Property

#End Region

#Region "Wizard Stuff"

        ''' <summary>
        ''' With ProgressMin set, the cancel is absorbed by clearing the flag and the form stays
        ''' open; otherwise the result becomes Cancel, Success becomes False and the form closes.
        ''' </summary>
        Private Sub wizard1_Cancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wizard1.Cancel
            'operation has been consitered canceled


            If ProgressMin = True Then
                ProgressMin = False
            Else
                Me.DialogResult = DialogResult.Cancel
                _Success = False
                Me.Close()

            End If

        End Sub

        ''' <summary>
        ''' Pages are matched by Name against the three step pages; a page with any other name, or
        ''' no current page, triggers nothing.
        ''' </summary>
        Private Sub wizard1_SelectionChanged(ByVal e As AE.OnUIChangeEventArgs) Handles Wizard1.SelectionChanged

            If Not e.CurrentPage Is Nothing Then

                Select Case e.CurrentPage.Name

                    Case Step1.Name
                        SelectionChanged_Step1()

                    Case Step2.Name
                        SelectionChanged_Step2()

                    Case Step3.Name
                        SelectionChanged_Step3()

                End Select

            End If

        End Sub

        ''' <summary>
        ''' Dispatches on PreviousPage, so the handler that runs belongs to the step being left, not
        ''' the one being entered.
        ''' </summary>
        Private Sub wizard1_SectionChanging(ByVal e As AE.OnUIChangeEventArgs) Handles Wizard1.SelectionChanging

            If Not e.PreviousPage Is Nothing Then

                Select Case e.PreviousPage.Name

                    Case Step1.Name
                        SelectionChanging_Step1(e)

                    Case Step2.Name
                        SelectionChanging_Step2(e)

                    Case Step3.Name
                        SelectionChanging_Step3(e)

                End Select
            End If

        End Sub

#Region "Wizard: Step 1"

        Private Sub btnURIProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnURIProperties.Click

        End Sub

        Private Sub SelectionChanging_Step1(ByVal e As AE.OnUIChangeEventArgs)

            If ProgressMin = True Then
                ProgressMin = False
            End If

        End Sub

        Private Sub SelectionChanged_Step1()

            If ProgressMin = True Then
                ProgressMin = False
            Else
                'Reload List


                gUI("")
            End If

        End Sub

#End Region

#Region "Wizard: Step 2"

        Private Sub SelectionChanging_Step2(ByVal e As AE.OnUIChangeEventArgs)

            If ProgressMin = True Then
                ProgressMin = False
            Else

                ' The collection is reached through the list view's sorter, which must be a
                ' ListViewItemComparer whose List is a DataStoreConnectionCollection; otherwise
                ' the casts throw.
                Dim lb As CO.DataStoreConnectionCollection = DirectCast(CType(Me.lsvItems.ListViewItemSorter, ListViewItemComparer).List, CO.DataStoreConnectionCollection)

                'loop through selected items (checkedItems collection

                For Each li As ListViewItem In Me.lsvItems.CheckedItems

                    Dim p As CO.DataStoreConnection
                    ' Each checked item's Tag must hold the DataStoreConnection it displays, or
                    ' DirectCast throws.
                    p = DirectCast(li.Tag, CO.DataStoreConnection)

                    Dim pck As String = p.ProviderClassKey
                    ' The provider config is looked up by the connection's ProviderClassKey in the
                    ' collection's settings, and CreateProvider is called once per checked item,
                    ' even when several items share a key.
                    Dim pprov As CO.DataStoreProvider = lb.Settings.ProviderConfigs(pck).CreateProvider(lb.Settings)
                    Dim pprovc As CO.DataStoreProviderConfig = lb.Settings.ProviderConfigs(pck)

                    'When exporting, do we do a join or do we do a copy operation.
                    'If datasources are from different providers then it's extremely easy
                    'If the sources are from the same provider than it's a bit more considerate.

                    'But this function can't return CANCEL or FINISH. That *has* to be derived from the scope of Wizard1 region.

                Next

            End If

        End Sub

        Private Sub SelectionChanged_Step2()
            'revalidate and reset list
            gUI("")


        End Sub

#End Region

#Region "Wizard: Step 3"

        ''' <summary>
        ''' The destination page decides the outcome. For example, going from step 3 back to step 2
        ''' leaves DialogResult and Success untouched, while a move with no current page sets OK and
        ''' Success True.
        ''' </summary>
        Private Sub SelectionChanging_Step3(ByVal e As AE.OnUIChangeEventArgs)

            If ProgressMin = True Then
                ProgressMin = False
            ElseIf e.CurrentPage Is Nothing OrElse (e.CurrentPage.Name <> Step1.Name AndAlso e.CurrentPage.Name <> Step2.Name) Then
                ' Leaving step 3 other than back to an earlier step is taken as acceptance of the export.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Success = True

            End If
        End Sub

        Private Sub SelectionChanged_Step3()

        End Sub

#End Region

#End Region

#Region "Load"

        ''' <summary>
        ''' The list is initialised before Load fills it, and the ItemChecked handler is attached
        ''' only afterwards, so check changes made while loading do not reach the handler.
        ''' </summary>
        Private Sub DataStoreExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            'on load awaiting start fired
            PrepUI()


            gUI("").Load()
            AddHandler Me.lsvItems.ItemChecked, AddressOf Me.lsvItems_ItemChecked



        End Sub

        Private Sub PrepUI()
            gUI("").InitializeListview()

        End Sub

#End Region

#Region "Misc Shit"
        Private Sub dsList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        End Sub

        Private Sub ContextMenuClearSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        End Sub

        Private Sub FillConnectionItem(ByVal s As MIROVAN.DataConnect.Core.DataStoreConnection, ByVal itm As System.Windows.Forms.ListViewItem)
            With s

                itm.Text = s.SystemName
                itm.SubItems.Item(1).Text = s.UserName

            End With
        End Sub

        ''' <summary>
        ''' The browser is built from the Settings registry, so Settings must be assigned first.
        ''' </summary>
        Private Sub btnBrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFile.Click

            Dim br As MIROVAN.DataURIHelper.DataURIBrowser
            br = New MIROVAN.DataURIHelper.DataURIBrowser(Settings.Registry)

            Dim res As DialogResult = br.ShowDialog()

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' once the dialog returns.
            br.Dispose()

        End Sub

      
#End Region

#Region "Screaming"

        Private Sub chkSelectAll_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' SelectAll changes selection, not check state; the CheckedItems read when leaving
            ' step 2 are not affected.
            Me.lsvItems.SelectAll()


        End Sub

        Private Sub lsvItems_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)

        End Sub

        Private Sub ContextMenuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListContextMenuRefresh.Click

            ' Reloads the connections from the registry, sorted by system name, and replaces the
            ' list contents; _Settings is read directly, so Settings must be assigned before a
            ' refresh.
            Dim Datasources As CO.DataStoreConnectionCollection = _Settings.Registry.ListConnections.SortConnectionCollectionBySystemName
            gUI("").DataSourcesList.LoadList(Datasources)

        End Sub

        Private Sub ContextMenu_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        End Sub

#End Region

    End Class

End Namespace
