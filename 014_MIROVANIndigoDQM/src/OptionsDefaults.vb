Imports PrefMon

Public Class OptionsDefaults

#Region " Control Events "

    Private Sub OptionsGeneral_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        BuildDSTypeCombo()

    End Sub

    Private Sub BuildDSTypeCombo()
        ' Hidden while filling so the list is not drawn half built.
        Me.DataSourceTypeCombo.Visible = False

        Call PopulateDataStores(Me.DataSourceTypeCombo)

        Me.DataSourceTypeCombo.Visible = True

    End Sub

    Private Sub BuildDefaultFontCombo()

        Me.cmbDefaultFont.Visible = False

        Call PopulateFonts(Me.cmbDefaultFont)

        Me.cmbDefaultFont.Visible = True


    End Sub

    ''' <summary>
    ''' Setting SelectedItem matches against items already in the combo, so the combo must be filled
    ''' first. The whole page is disabled at the end, so values show but cannot be edited.
    ''' </summary>
    Private Sub LoadOptions()


        'Load Default Settings

        'Set Fonts
        SetPreference("CodeViewer", "Appearance", "Code Viewer Font", fEditor.CodeEditor1.Font.Name)

        'Font of new Surfaces
        '===================================================================================================

        SetPropertyValueFromPrefMon("CodeName", "Default Font for New Surfaces", gDefaultCodeNameFont.Name)
        SetPropertyValueFromPrefMon("LabDA Model", "Set Default Result Font", gDefaultDAMAResultFontName.Name)


        '---- Load Default Datasource Engine here...
        'Get Datasource type from default datasource
        Dim gDefaultEngineType As String = gCon.GetADODatasourceTypeByName(gDefaultDatasourceName)

        'Set Combo to selected engine type
        Me.DataSourceTypeCombo.SelectedItem = gDefaultEngineType

        'Get Dimmed Out
        Me.Enabled = False

    End Sub

    Public Sub LoadSettings()

        Call LoadOptions()


    End Sub

#End Region


End Class
