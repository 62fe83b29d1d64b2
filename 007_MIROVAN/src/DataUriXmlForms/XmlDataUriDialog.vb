' Supplies a licensed panel for choosing an XML spreadsheet file, with the path stored in a
' DataXMLBuilderRead builder. A typed path and one picked through BrowseButton both pass through
' ConnectionString, whose setter also refreshes DataUriTextBox. TestConnection checks the file by
' parsing it as XML rather than through a spreadsheet reader. ShowAdvancedProperties passes the
' builder and title to the license provider's property form.
Imports MIROVAN.DataURIHelper

Namespace DataUriXmlForms
<System.ComponentModel.ToolboxItem(False), System.ComponentModel.LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> _
Partial Friend Class XmlDataUriDialog
    Inherits ConnectionTestControl

    ''' <summary>
    ''' Holds the control's own builder until SetBuilder passes another; ConnectionString and
    ''' DataBase read through it.
    ''' </summary>
    Private _DataURI As New MIROVAN.DataURIHelper.DataXMLBuilderRead

    ''' <summary>
    ''' Validates the license once, when the type is first initialised. A refused license throws a
    ''' LicenseException there, so no instance can be created.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(XmlDataUriDialog))
    End Sub

    Public Function GetBuilder() As MIROVAN.DataURIHelper.DataXMLBuilderRead
        Return _DataURI
    End Function

    ''' <summary>
    ''' Swaps in a caller's builder. DataUriTextBox is left untouched and will not show the new
    ''' builder's path until ConnectionString is set.
    ''' </summary>
    Public Sub SetBuilder(ByVal value As MIROVAN.DataURIHelper.DataXMLBuilderRead)
        _DataURI = value
    End Sub


    '****************************************************************
    '* PROPERTIES
    '****************************************************************
    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return "Microsoft XML Spreadsheet"
        End Get
    End Property

    Public Overrides Property ConnectionString() As String
        Get
            Return _DataURI.File
        End Get
        Set(ByVal value As String)
            ' The text box assignment raises TextChanged, and its handler sets this property again
            ' with the same string. The box and the builder end up agreeing.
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
            ' Example: C:\Sheets\Stock.xml yields Stock.
            Return IO.Path.GetFileNameWithoutExtension(_DataURI.File)
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            Return True
        End Get
    End Property

    '****************************************************************
    '* METHODS
    '****************************************************************
    Public Overrides Function TestConnection() As Boolean
        ' Load parses the whole file and throws on a missing path or malformed markup. Only
        ' well-formedness is checked, and the parsed document is then dropped. Any exception goes
        ' to TestResult, and success passes Nothing.
        Try
            ' The file is loaded as an XML document.
            Call New System.Xml.XmlDocument().Load(_DataURI.File)
        Catch ex As Exception
            Return TestResult(ex)
        End Try
        Return TestResult(Nothing)
    End Function

    Public Overrides Sub ShowAdvancedProperties()
        LicensingModel.DataStoreLicenseProvider.ShowAdvancedPropertyForm(_DataURI, False, Me.DefaultTitle)
    End Sub
    '****************************************************************
    '* DESIGNER
    '****************************************************************

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Using dlg As New OpenFileDialog()
        With dlg
            .Filter = "Microsoft XML File|*.xml"

            ' The path changes only when the user confirms with OK. Cancel keeps the previous
            ' value.
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ConnectionString = .FileName
            End If
        End With
        End Using
    End Sub

    Private Sub DataUriTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataUriTextBox.TextChanged
        ' Each keystroke updates the builder's path at once.
        ConnectionString = DataUriTextBox.Text
    End Sub
End Class
End Namespace
