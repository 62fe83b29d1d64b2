Imports ICSharpCode.TextEditor.Document
Imports MIROVAN.ContentConvertor.PDFDocument

''' <summary>
''' Page that edits the PDF export settings object in a property grid.
''' </summary>
Public Class OptionsPDF

    Public PDFSettings As MIROVAN.ContentConvertor.PDFDocument.Settings

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PDFProperties.SelectedObject = PDFSettings
        PDFProperties.BestFitColumns()

    End Sub

    Private Sub PDFProperties_Click(sender As System.Object, e As System.EventArgs) Handles PDFProperties.GotFocus

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Call after assigning PDFSettings. The field has no initial value, so the constructor's grid
    ''' shows Nothing. The grid edits a copy of the settings' PDF settings, which SaveSettings (OK)
    ''' keeps; Cancel leaves the settings as they were.
    ''' </summary>
    Public Sub LoadSettings()

        If PDFSettings Is Nothing AndAlso Settings IsNot Nothing AndAlso Settings.PDFSettings IsNot Nothing Then PDFSettings = Settings.PDFSettings.DeepCopy()
        PDFProperties.SelectedObject = PDFSettings
        PDFProperties.BestFitColumns()

    End Sub

    Public Sub SaveSettings()

        If Settings IsNot Nothing AndAlso PDFSettings IsNot Nothing Then Settings.PDFSettings = PDFSettings

    End Sub


End Class
