' A report viewer control built on HTMLReportBase. The source data sits in the DataTable and
' TableConfig properties, and the generated HTML is exposed only through the read-only
' HTMLContent. The other members load, build, save and search that report and show errors, while
' ShowWait and ShowWaitChange carry a busy flag to the host.
Imports System.IO

Namespace DataAssetDesigner

    Public Partial Class HTMLDataReportViewer
        Inherits HTMLReportBase

        ''' <summary>
        ''' True, the same value the GetHTMLReport overloads use as the default for
        ''' BuildIfNotAvailable.
        ''' </summary>
        Private Const DEFAULT_BUILD_IF_NOT_AVAILABLE As Boolean = True

        ''' <summary>
        ''' Backing store for HTMLContent; since that property has no setter, only code inside this
        ''' class can replace the HTML.
        ''' </summary>
        Private _htmlContent As String

        Public ReadOnly Property HTMLContent() As String
            Get
                Return _htmlContent
            End Get
        End Property

        Public Property [DataTable]() As System.Data.DataTable

        Public Property TableConfig() As MIROVAN.DataReportEngine.TableRow

        ''' <summary>
        ''' ShowWait is auto-implemented, so assigning it does not raise this event; raising
        ''' ShowWaitChange is a separate step.
        ''' </summary>
        Public Event ShowWaitChange(ByVal ShowWait As Boolean)

        Public Property ShowWait() As Boolean

        ''' <summary>
        ''' InitializeComponent runs first so the designer-created controls exist before any other
        ''' member touches them.
        ''' </summary>
        Public Sub New()

            InitializeComponent()

        End Sub

        Public Sub InitProperties()
        End Sub


        Private Sub HTMLReportViewer_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub


        Public Sub SizeControl()

        End Sub

        Private Sub HTMLDataReportViewer_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        End Sub

        Private Sub HTMLDataReportViewer_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        End Sub

        ''' <summary>
        ''' Overridable so a derived viewer can replace how pending changes are applied.
        ''' </summary>
        Public Overridable Sub ApplyChanges()


        End Sub

        Private Sub UpdateUIControls()

        End Sub

        Public Function IsValidated() As Boolean

        End Function

        ''' <summary>
        ''' Overrides the base Clear, so calls made through an HTMLReportBase reference reach this
        ''' version.
        ''' </summary>
        Public Overrides Sub Clear()


        End Sub
        Public Sub LoadTextView(ByVal Filename As String)


        End Sub

        ''' <summary>
        ''' updateUI is optional and defaults to True.
        ''' </summary>
        Public Sub LoadContent(ByVal sXML As String, Optional ByVal updateUI As Boolean = True)


        End Sub


        Public Sub LoadFile(ByVal Filename As String)

        End Sub

        ''' <summary>
        ''' table defaults to Nothing, so callers may omit it.
        ''' </summary>
        Public Sub LoadData(Optional ByVal table As System.Data.DataTable = Nothing)

        End Sub


        ''' <summary>
        ''' BuildReport has two overloads: this one takes an XML file name, the next a DataTable.
        ''' </summary>
        Public Sub BuildReport(ByVal xmlFilename As String)

        End Sub

        Public Sub BuildReport(ByVal table As System.Data.DataTable)

        End Sub

        ''' <summary>
        ''' Returns the current HTML for the report
        ''' </summary>
        ''' <returns>String</returns>
        Public Function GetHTMLReport(Optional ByVal BuildIfNotAvailable As Boolean = True, Optional ByVal LogoPosition As MIROVAN.DataReportEngine.TableRow.HAlign = MIROVAN.DataReportEngine.TableRow.HAlign.Center) As String

        End Function

        ''' <summary>
        ''' Returns the current HTML for the report
        ''' </summary>
        ''' <returns>String</returns>
        Public Function GetHTMLReport(ByVal table As System.Data.DataTable, Optional ByVal BuildIfNotAvailable As Boolean = True, Optional ByVal LogoPosition As MIROVAN.DataReportEngine.TableRow.HAlign = MIROVAN.DataReportEngine.TableRow.HAlign.Center) As String

        End Function

        ''' <summary>
        ''' Save the HTML contents to a file
        ''' </summary>
        Public Function SaveContent(ByVal Filename As String) As Boolean

        End Function

        ''' <summary>
        ''' filename defaults to an empty string when omitted.
        ''' </summary>
        Public Sub OpenInWord(Optional ByVal filename As String = "")

        End Sub

        ''' <summary>
        ''' Search the content for the current string starting at the current position
        ''' </summary>
        Public Function Search(ByVal strText As String, ByVal matchCase As Boolean, ByVal wholeWords As Boolean, ByVal searchReverse As Boolean) As Boolean

        End Function

        Public Sub ShowError(Optional ByVal ex As Exception = Nothing)


        End Sub

        ''' <summary>
        ''' Set the current error message
        ''' </summary>
        Public Sub ShowError(ByVal Description As String, ByVal ex As Exception)


        End Sub
    End Class

End Namespace
