''' <summary>
''' Shows the active data profile's settings in a property browser, lets the user edit two of them,
''' and can create a new profile and make it active. LoadSettings fills the browser from shared
''' globals such as gDefaultDatasourceName, gDefaultDataStoreType and gDefaultDatasourceConnStr.
''' SaveSettings reads the elements keyed "AutoConnect" and "ServerAddress" back, so those keys tie
''' the two methods together. The browse button runs the profile wizard, overwrites the globals,
''' passes them to gCon and calls LoadSettings again so the browser shows the new profile.
''' </summary>
Public Class OptionsDataStore


    Private Sub OptionsDataStore_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The label reflects the profile active when the control loads; BrowseButton_Click
        ' rewrites it after switching profile.
        lblActiveStore.Text = ("Active Data & Encryption Profile: " & gDefaultDatasourceName)
    End Sub

    Public Sub LoadSettings()

        Dim dec As New MIROVANServiceCipher



        '-----------------------------------------------------------
        '--- Add Preference Property Items here
        '-----------------------------------------------------------

        Select Case gDefaultDataStoreType

            ' Each branch adds the same five elements with the same keys, so a change to any
            ' element's key or flags must be repeated in all three branches or SaveSettings may
            ' read the wrong thing.
            Case gConEnumDatastoreType.eAccessDB

                With Me.DataStoreProperties.PropertiesBrowser


                    ' The last argument is True for the three elements whose descriptions say they
                    ' cannot be changed, and False for AutoConnect and ServerAddress, the two that
                    ' SaveSettings reads back.
                    .AddElement("Data Store Properties", "DataStoreName", "Data Store Name", gDefaultDatasourceName, _
                    "The name of this Data Store.  This property cannot be modified at this time. [Name cannot be Modified]", GetType(String), True)

                    .AddElement("Data Store Properties", "DataStoreType", "Data Store Type", GetDataStoreTypeDescription(gDefaultDataStoreType), _
                    "The type of this Data Store. [Read-Only]", GetType(String), True)

                    .AddElement("Data Store Properties", "DataEncryption", "Data Encryption", GetCipherModeDescription(gDefaultDataEncryptionType), _
                    "The Data Encryption this Data Profile. [Read-Only]", GetType(String), True)

                    .AddElement("Data Store Properties", "AutoConnect", "Connect On Open", gDefaultDatasourceAutoConnect, _
                    "Automatically connect to the Data Profile when the dialog and tool is first opened. [Suggested]", GetType(Boolean), False)

                    'Connection Details
                    '-----------------------------------------------------------------------------------
                    .AddElement("Connection Details", "ServerAddress", "Connection String", gDefaultDatasourceConnStr, _
                    "The full connection string used to access the Code Name Server. [Advanced]", GetType(String), False)


                    ' Runs after the elements are added; String elements get False and the only
                    ' Boolean element, AutoConnect, gets True.
                    .ConfigureEditorsByType(GetType(String), False)
                    .ConfigureEditorsByType(GetType(Boolean), True)


                End With

            Case gConEnumDatastoreType.eMemCache

                With Me.DataStoreProperties.PropertiesBrowser


                    .AddElement("Data Store Properties", "DataStoreName", "Data Store Name", gDefaultDatasourceName, _
                    "The name of this Data Store.  This property cannot be modified at this time. [Name cannot be Modified]", GetType(String), True)

                    .AddElement("Data Store Properties", "DataStoreType", "Data Store Type", GetDataStoreTypeDescription(gDefaultDataStoreType), _
                     "The type of this Data Store. [Read-Only]", GetType(String), True)

                    .AddElement("Data Store Properties", "DataEncryption", "Data Encryption", GetCipherModeDescription(gDefaultDataEncryptionType), _
                    "The Data Encryption this Data Profile. [Read-Only]", GetType(String), True)

                    .AddElement("Data Store Properties", "AutoConnect", "Connect On Open", gDefaultDatasourceAutoConnect, _
                    "Automatically connect to the Data Profile when the dialog and tool is first opened. [Suggested]", GetType(Boolean), False)

                    'Connection Details
                    '-----------------------------------------------------------------------------------
                    .AddElement("Connection Details", "ServerAddress", "Connection String", gDefaultDatasourceConnStr, _
                    "The full connection string used to access the Code Name Server. [Advanced]", GetType(String), False)



                    .ConfigureEditorsByType(GetType(String), False)
                    .ConfigureEditorsByType(GetType(Boolean), True)


                End With

            ' Any store type other than the two above gets the same elements, so no type leaves
            ' the browser empty.
            Case Else

                With Me.DataStoreProperties.PropertiesBrowser


                    .AddElement("Data Store Properties", "DataStoreName", "Data Store Name", gDefaultDatasourceName, _
                                       "The name of this Data Store.  This property cannot be modified at this time. [Name cannot be Modified]", GetType(String), True)

                    .AddElement("Data Store Properties", "DataStoreType", "Data Store Type", GetDataStoreTypeDescription(gDefaultDataStoreType), _
                              "The type of this Data Store. [Read-Only]", GetType(String), True)

                    .AddElement("Data Store Properties", "DataEncryption", "Data Encryption", GetCipherModeDescription(gDefaultDataEncryptionType), _
                                "The Data Encryption this Data Profile. [Read-Only]", GetType(String), True)

                    .AddElement("Data Store Properties", "AutoConnect", "Connect On Open", gDefaultDatasourceAutoConnect, _
                           "Automatically connect to the Data Profile when the dialog and tool is first opened. [Suggested]", GetType(Boolean), False)

                    'Connection Details
                    '-----------------------------------------------------------------------------------
                    .AddElement("Connection Details", "ServerAddress", "Connection String", gDefaultDatasourceConnStr, _
                    "The full connection string used to access the Code Name Server. [Advanced]", GetType(String), False)


                    .ConfigureEditorsByType(GetType(String), False)
                    .ConfigureEditorsByType(GetType(Boolean), True)


                End With

        End Select

    End Sub

    Private Sub FondGlyphStoreProperties_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles DataStoreProperties.PropertyValueChanged
        ' Runs before the label check, so every edit marks the options as changed, even one that
        ' fails below.
        SetOptionsChanged()

        Try
            'Handle Property Value Changed
            If e.ChangedItem.Label.ToUpper = "AUTO-OPEN NEW HASH TABLES" Then

                ' The uppercased label makes the match case-insensitive; the new value is
                ' converted with CBool into gAutoSaveHashTables.
                gAutoSaveHashTables = CBool(e.ChangedItem.Value)

            End If

        Catch ex As Exception

            ' Exceptions from reading the changed item or from CBool are written to trace output
            ' and swallowed, so the handler never throws back to the property grid.
            Trace.WriteLine(String.Format("FONDLE G-Option: {0}", ex.ToString))

        End Try

    End Sub

    ''' <summary>
    ''' Keeps Connect On Open and the connection string in the store's setting.
    ''' </summary>
    Public Sub SaveSettings()
        ' A stored value that CBool cannot convert raises an exception to the caller before the
        ' connection string is saved.
        gDefaultDatasourceAutoConnect = CBool(Me.DataStoreProperties.PropertiesBrowser("AutoConnect"))
        ' Saved under the current profile name, which the browser shows read-only, so it replaces
        ' that profile's connection string.
        gCon.SetADODatasourceItem(gDefaultDatasourceName, CStr(Me.DataStoreProperties.PropertiesBrowser("ServerAddress")))
    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As System.EventArgs) Handles BrowseButton.Click

        'Load new Datasource Dialog
        Dim DS As New DataProfileWizardDialog

        DS.CanCancel = True
        DS.ShowInTaskbar = True
        DS.ShowIcon = True
        DS.Text = "Add a New Data Profile"

        DS.BuildTree()
        ' Any result other than OK disposes the wizard and returns with every global unchanged.
        If DS.ShowDialog(Me) <> DialogResult.OK Then
            DS.Dispose()
            Return
        End If
        ' Only Yes switches profile; No and Cancel both keep the current profile active while the
        ' wizard's new profile stays created.
        If MessageBox.Show("A new Data Profile has been created.  Would you like to set it as active now?", "DQM Default Data Profile", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then

            gDefaultDatasourceName = DS.DataProfileName

            ' A newly activated profile always starts with auto-connect off, whatever was set
            ' before.
            gDefaultDatasourceAutoConnect = False
            gDefaultDatasourceFilePath = DS.xmlDataCommandFile
            gDefaultDatasourceConnStr = DS.ConnectionString


            gDefaultDataStoreType = DS.DataStoreType
            gDefaultDataEncryptionType = DS.DataEncryption

            ' The globals are assigned first because these calls pass them; both entries are
            ' stored under the new profile name.
            gCon.SetADODatasourceItem(gDefaultDatasourceName, gDefaultDatasourceConnStr)
            gCon.SetADODatasourceAutoLoad(gDefaultDatasourceName, gDefaultDatasourceFilePath)

            lblActiveStore.Text = "Active Data & Encryption Profile: " & gDefaultDatasourceName

            ' Rebuilds the browser from the globals just set, so it shows the new profile's name,
            ' type, encryption and connection string.
            Call LoadSettings()

            Me.Refresh()
        End If

        ' Reached on both the Yes and the No or Cancel paths, so the wizard is disposed whenever
        ' it returned OK.
        DS.Dispose()

    End Sub

End Class
