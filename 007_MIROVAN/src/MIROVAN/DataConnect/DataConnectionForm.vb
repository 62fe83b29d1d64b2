Imports MIROVAN.DataConnect.Core

Namespace MIROVAN.DataConnect
''' <summary>
''' The form that DataConnectDialog shows: the user picks a data source type among
''' FilteredProviders and enters its connection string; OK closes it with DialogResult.OK.
''' </summary>
Public Class DataConnectionForm
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' InitializeComponent copies this array into the combo box once, so it must be filled before
  ''' that call, and later changes to the array do not reach the list.
  ''' </summary>
  Public FilteredProviders() As DataSourceTypes

  Private ReadOnly cboDataSourceType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
  Private ReadOnly txtConnectionString As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}

  ''' <summary>
  ''' With disableExtendedProviders set, only the first providers (up to ODBC) are offered.
  ''' </summary>
  Public Sub New(ByVal disableExtendedProviders As Boolean)
    ' With the flag set, only types whose value is at most ODBC (4) pass: XML (5) and every later
    ' type are dropped. With the flag clear, every type passes.
    FilteredProviders = DataSourceTypesList.Values.Where(Function(t) Not disableExtendedProviders OrElse t <= DataSourceTypes.ODBC).ToArray()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' Starts from the type and connection string of an existing connection.
  ''' </summary>
  Public Sub New(ByVal dataConnection As DataConnectionBase)
    ' Chaining to New(False) fills the list with every type, so the connection's own type can be
    ' selected even if it is one of the extended types.
    Me.New(False)
    SelectedDataSourceType = dataConnection.DataSourceType
    ConnectionString = dataConnection.ConnectionString
  End Sub

  Public Property SelectedDataSourceType() As DataSourceTypes
    Get
      ' If the list is empty, nothing can be selected, so the getter reports None (0) instead of
      ' failing on the cast.
      If cboDataSourceType.SelectedItem Is Nothing Then Return DataSourceTypes.None
      Return DirectCast(cboDataSourceType.SelectedItem, DataSourceTypes)
    End Get
    Set(ByVal value As DataSourceTypes)
      cboDataSourceType.SelectedItem = value
    End Set
  End Property

  Public Property ConnectionString() As String
    Get
      Return txtConnectionString.Text
    End Get
    Set(ByVal value As String)
      txtConnectionString.Text = value
    End Set
  End Property

  Private Sub InitializeComponent()
    Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
    Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
    Dim pnlButtons As New Panel With {.Height = 30, .Dock = DockStyle.Bottom}
    pnlButtons.Controls.Add(btnOK)
    pnlButtons.Controls.Add(btnCancel)

    For Each t As DataSourceTypes In FilteredProviders
      cboDataSourceType.Items.Add(t)
    Next
    If cboDataSourceType.Items.Count > 0 Then cboDataSourceType.SelectedIndex = 0

    Me.ClientSize = New Size(420, 200)
    Me.Controls.Add(txtConnectionString)
    Me.Controls.Add(New Label With {.Text = "Connection String", .Dock = DockStyle.Top, .Height = 20})
    Me.Controls.Add(cboDataSourceType)
    Me.Controls.Add(New Label With {.Text = "Data Source Type", .Dock = DockStyle.Top, .Height = 20})
    Me.Controls.Add(pnlButtons)
    Me.AcceptButton = btnOK
    Me.CancelButton = btnCancel
    Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
  End Sub

End Class
End Namespace
