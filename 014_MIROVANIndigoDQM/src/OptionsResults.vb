Imports ICSharpCode.TextEditor.Document

''' <summary>
''' Moves the result-display options between the Settings store and this form's controls.
''' LoadSettings fills the controls, SaveSettings writes them back, and the three CheckStateChanged
''' handlers grey out each format's sub-options while that format is switched off.
''' </summary>
Public Class OptionsResults

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Checked and Indeterminate both convert to True, so only Unchecked disables the XML options
    ''' and their icon and labels.
    ''' </summary>
    Private Sub rbShowXMLResults_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chbShowXMLResults.CheckStateChanged

        ' Enabled is given the CheckState enum itself, and that implicit conversion to Boolean
        ' compiles only with Option Strict Off. Disabling a control keeps its value, and
        ' SaveSettings still stores every sub-option, so turning a format back on restores its
        ' earlier choices.
        chbXMLShowEOLMarkers.Enabled = chbShowXMLResults.CheckState
        chbXMLShowLineNumbers.Enabled = chbShowXMLResults.CheckState
        chbXMLShowMatchingBrackets.Enabled = chbShowXMLResults.CheckState
        chbXMLShowTabs.Enabled = chbShowXMLResults.CheckState
        chbXMLShowSpaces.Enabled = chbShowXMLResults.CheckState
        txtXMLTabIndent.Enabled = chbShowXMLResults.CheckState
        chbShowXMLWithFolding.Enabled = chbShowXMLResults.CheckState
        chbShowXMLIndented.Enabled = chbShowXMLResults.CheckState
        imgClock.Enabled = chbShowXMLResults.CheckState
        lblXMLResults.Enabled = chbShowXMLResults.CheckState
        Label41.Enabled = chbShowXMLResults.CheckState

    End Sub

    ''' <summary>
    ''' Same rule as XML. CSV has no spaces, folding or indent options.
    ''' </summary>
    Private Sub rbShowCSVResults_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chbShowCSVResults.CheckStateChanged

        ' The tab indent box is disabled too, but its text is still parsed and saved on
        ' SaveSettings.
        chbCSVShowEOLMarkers.Enabled = chbShowCSVResults.CheckState
        chbCSVShowLineNumbers.Enabled = chbShowCSVResults.CheckState
        chbCSVShowMatchingBrackets.Enabled = chbShowCSVResults.CheckState
        chbCSVShowTabs.Enabled = chbShowCSVResults.CheckState
        txtCSVTabIndent.Enabled = chbShowCSVResults.CheckState
        picCSV.Enabled = chbShowCSVResults.CheckState
        lblCSVResults.Enabled = chbShowCSVResults.CheckState
        Label3.Enabled = chbShowCSVResults.CheckState

    End Sub

    ''' <summary>
    ''' JSON has only word wrap besides its icon and labels.
    ''' </summary>
    Private Sub rbShowJSonResults_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chbShowJSonResults.CheckStateChanged

        ' Word wrap keeps its checked state while disabled and is saved as it stands.
        chkJSonResultsWordWrap.Enabled = chbShowJSonResults.CheckState
        PictureBox2.Enabled = chbShowJSonResults.CheckState
        lblJSonResults.Enabled = chbShowJSonResults.CheckState
        Label4.Enabled = chbShowJSonResults.CheckState

    End Sub

    ''' <summary>
    ''' Setting the Checked properties raises CheckStateChanged only when the value differs from the
    ''' current one. So if a stored flag already matches the control's starting state, that handler
    ''' does not run here, and the sub-options keep their current Enabled state.
    ''' </summary>
    Public Sub LoadSettings()

        chkShowResultsDataGrid.Checked = Settings.ShowResultsDataGrid
        chkShowResultsHTMLReport.Checked = Settings.ShowResultsHTMLReport
        chkShowResultsRSSReport.Checked = Settings.ShowResultsRSSReport
        chbShowXMLResults.Checked = Settings.ShowXMLResults
        chbShowXMLWithFolding.Checked = Settings.ShowXMLWithFolding
        chbShowXMLIndented.Checked = Settings.ShowXMLIndented
        chbXMLShowEOLMarkers.Checked = Settings.ShowXMLEOLMarkers
        chbXMLShowSpaces.Checked = Settings.ShowXMLSpaces
        chbXMLShowTabs.Checked = Settings.ShowXMLTabs
        chbXMLShowLineNumbers.Checked = Settings.ShowXMLLineNumbers
        chbXMLShowMatchingBrackets.Checked = Settings.ShowXMLMatchingBracket
        chbShowJSonResults.Checked = Settings.ShowJsonResults
        chkJSonResultsWordWrap.Checked = Settings.WordWrapJsonResults
        chbShowCSVResults.Checked = Settings.ShowCSVResults
        chbCSVShowEOLMarkers.Checked = Settings.ShowCSVEOLMarkers
        chbCSVShowTabs.Checked = Settings.ShowCSVTabs
        chbCSVShowLineNumbers.Checked = Settings.ShowCSVLineNumbers
        chbCSVShowMatchingBrackets.Checked = Settings.ShowCSVMatchingBracket
        ' CStr turns the stored indent into text for editing, for example 4 becomes "4".
        ' SaveSettings parses it back.
        txtXMLTabIndent.Text = CStr(Settings.XMLTabIndent)
        txtCSVTabIndent.Text = CStr(Settings.CSVTabIndent)

    End Sub

    ''' <summary>
    ''' Mirrors LoadSettings field for field, so any new option must be added to both methods or it
    ''' will not be saved or restored.
    ''' </summary>
    Public Sub SaveSettings()

        Settings.ShowResultsDataGrid = chkShowResultsDataGrid.Checked
        Settings.ShowResultsHTMLReport = chkShowResultsHTMLReport.Checked
        Settings.ShowResultsRSSReport = chkShowResultsRSSReport.Checked
        Settings.ShowXMLResults = chbShowXMLResults.Checked
        Settings.ShowXMLWithFolding = chbShowXMLWithFolding.Checked
        Settings.ShowXMLIndented = chbShowXMLIndented.Checked
        Settings.ShowXMLEOLMarkers = chbXMLShowEOLMarkers.Checked
        Settings.ShowXMLSpaces = chbXMLShowSpaces.Checked
        Settings.ShowXMLTabs = chbXMLShowTabs.Checked
        Settings.ShowXMLLineNumbers = chbXMLShowLineNumbers.Checked
        Settings.ShowXMLMatchingBracket = chbXMLShowMatchingBrackets.Checked
        Settings.ShowJsonResults = chbShowJSonResults.Checked
        Settings.WordWrapJsonResults = chkJSonResultsWordWrap.Checked
        Settings.ShowCSVResults = chbShowCSVResults.Checked
        Settings.ShowCSVEOLMarkers = chbCSVShowEOLMarkers.Checked
        Settings.ShowCSVTabs = chbCSVShowTabs.Checked
        Settings.ShowCSVLineNumbers = chbCSVShowLineNumbers.Checked
        Settings.ShowCSVMatchingBracket = chbCSVShowMatchingBrackets.Checked
        ' Val reads only the leading number and gives 0 when there is none, so "" gives 0 and
        ' "4abc" gives 4. CInt then rounds fractions to the nearest even integer, so "2.5" gives 2
        ' and "2.6" gives 3. A value too large for Integer, such as "99999999999", makes CInt
        ' throw an OverflowException.
        Settings.XMLTabIndent = CInt(Val(txtXMLTabIndent.Text))
        Settings.CSVTabIndent = CInt(Val(txtCSVTabIndent.Text))

    End Sub

    Private Sub DatabaseOptionsControl_EnabledChanged(sender As Object, e As System.EventArgs) Handles Me.EnabledChanged

    End Sub

End Class
