' Provides a licensed connection panel for a legacy binary spreadsheet file, storing the chosen
' path in a DataXLSBuilderRead builder. A path typed into DataUriTextBox or picked with
' BrowseButton reaches the builder through ConnectionString, and that setter writes the path back
' into the text box. TestConnection opens the same path with ExcelDataReader.
' ShowAdvancedProperties passes the builder to the license provider's property form.
Imports MIROVAN.DataURIHelper

Namespace DataUriXlsbForms
<System.ComponentModel.ToolboxItem(False), _
    System.ComponentModel.LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> _
Partial Friend Class XlsbDataUriDialog
    Inherits ConnectionTestControl

    ''' <summary>
    ''' The control's own builder until SetBuilder passes another. ConnectionString and DataBase both read through it.
    ''' </summary>
    Private _DataURI As New MIROVAN.DataURIHelper.DataXLSBuilderRead

    ''' <summary>
    ''' Runs once, before the type is first used. LicenseManager.Validate throws a LicenseException
    ''' when the attribute's provider grants no license, so the control cannot be created without
    ''' one.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(XlsbDataUriDialog))
    End Sub

    Public Function GetBuilder() As MIROVAN.DataURIHelper.DataXLSBuilderRead
        Return _DataURI
    End Function

    ''' <summary>
    ''' Replaces the builder that the properties read from. DataUriTextBox is not updated, so it
    ''' shows the old path until ConnectionString is set again.
    ''' </summary>
    Public Sub SetBuilder(ByVal value As MIROVAN.DataURIHelper.DataXLSBuilderRead)
        _DataURI = value
    End Sub

#Region "Properties"

    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return "Microsoft Office Excel 97-2006"
        End Get
    End Property

    Public Overrides Property ConnectionString() As String
        Get
            Return _DataURI.File
        End Get
        Set(ByVal value As String)
            ' Setting the box's text raises TextChanged, whose handler sends the same value back
            ' through this setter. This keeps the box and the builder on one path.
            _DataURI.File = value

            DataUriTextBox.Text = value
        End Set
    End Property

    Public Overrides ReadOnly Property ServerName() As String
        Get
            Return "(Local File)"
        End Get
    End Property

    Public Overrides ReadOnly Property DataBase() As String
        Get
            ' Gives the bare file name, so C:\Data\Sales.xls becomes Sales.
            Return IO.Path.GetFileNameWithoutExtension(_DataURI.File)
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
             Return True
        End Get
    End Property

#End Region

#Region "Methods"

    Public Overrides Function TestConnection() As Boolean
        ' Any failure, such as a missing file in OpenRead or an unrecognised format in
        ' CreateReader, is handed to the inherited TestResult. On success it gets Nothing instead.
        ' The Using disposes the reader before the stream.
        Try
            ' The workbook is opened and its first row read.
            Using stream As IO.Stream = IO.File.OpenRead(_DataURI.File), reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                reader.Read()
            End Using
        Catch ex As Exception
            Return TestResult(ex)
        End Try
        Return TestResult(Nothing)
    End Function

    Public Overrides Sub ShowAdvancedProperties()
        LicensingModel.DataStoreLicenseProvider.ShowAdvancedPropertyForm(_DataURI, False, Me.DefaultTitle)
    End Sub

#End Region

#Region "Designer"

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Microsoft Office Excel 97-2006 File(*.xls)|*.xls"

            ' Only OK sends the chosen file through ConnectionString. Cancel leaves the current
            ' path as it was.
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ConnectionString = dlg.FileName
            End If
        End Using
    End Sub

    Private Sub DataUriTextBox_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles DataUriTextBox.TextChanged
        ConnectionString = DataUriTextBox.Text
    End Sub

#End Region
End Class
End Namespace
