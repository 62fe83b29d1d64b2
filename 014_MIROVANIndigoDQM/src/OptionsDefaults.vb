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
    ''' first (LoadSettings does). The store's type is shown but set on the DataStore page.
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
        Me.DataSourceTypeCombo.Enabled = False

    End Sub

    Public Sub LoadSettings()

        Call BuildDSTypeCombo()
        Call BuildDefaultFontCombo()
        Call LoadOptions()


    End Sub

    ''' <summary>
    ''' Keeps the font of new surfaces named in the font box, in the default font's size.
    ''' </summary>
    Public Sub SaveSettings()

        If Me.cmbDefaultFont.Text <> "" Then gDefaultCodeNameFont = New Font(Me.cmbDefaultFont.Text, gDefaultCodeNameFont.SizeInPoints)

    End Sub

#End Region

#Region " Preferences "

    ''' <summary>
    ''' Shows a preference in the page's control for it; the page has one for the font of new
    ''' surfaces, and none for the code viewer's and the results' fonts.
    ''' </summary>
    Private Sub SetPropertyValueFromPrefMon(ByVal Group As String, ByVal Name As String, ByVal Value As String)

        If Name = "Default Font for New Surfaces" Then Me.cmbDefaultFont.Text = Value

    End Sub

    Private Sub SetPreference(ByVal Section As String, ByVal Category As String, ByVal Name As String, ByVal Value As String)

        SetPropertyValueFromPrefMon(Section, Name, Value)

    End Sub

#End Region


End Class
