' A designer component that keeps a data source type, a connection string and a DataConnectionBase
' provider in step, and shows a DataConnectionForm to edit them. Setting DataSourceType or
' ConnectionString can replace the provider through the DataConnection setter, which also rewrites
' the stored string. Credential, security and pooling keys are removed from that string first.
' ShowDialog runs PopulateData to copy the settings and a fresh provider into the form. Only when
' the user confirms with OK does ReadDialogResult copy the form's connection string back.
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI
Imports MIROVAN.DataConnect.Core
Namespace DataConnect
<ToolboxBitmap(GetType(DataConnectDialog), "DataProperties.bmp")> Public Class DataConnectDialog
    Inherits System.ComponentModel.Component

    Private _dataSourceType As DataSourceTypes
    Private mConnectionString As String
    Private mServername As String
    Private mDatabase As String
    Private mUserID As String
    Private mPassword As String
    Private mText As String
    Private mTitle As String
    Private mStartPosition As FormStartPosition
    Private mDataProvider As DataConnectionBase
    Private mAutoTitle As Boolean
    ''' <summary>
    ''' Both public arrays are handed to the form unchanged by PopulateData; Nothing is passed
    ''' through as Nothing.
    ''' </summary>
    Public FilteredProviders() As DataSourceTypes
    Public AllowedProviders() As DataSourceTypes
    Private mLockDataSourceType As Boolean
    Private mHideDataSourceTypeProperties As Boolean


    ''' <summary>
    ''' Assigning a provider with a non-empty DataSource also replaces mConnectionString with that
    ''' provider's string, minus the keys removed below. Assigning Nothing turns on auto-title, so
    ''' PopulateData then clears the form's title.
    ''' </summary>
    Public Property DataConnection() As DataConnectionBase
        Get
            Return mDataProvider
        End Get
        Set(ByVal Value As DataConnectionBase)
            mDataProvider = Value


            ' Remove on a key that is absent just returns False, so the list can name keys of
            ' several providers. For example, "Data Source=srv;User ID=sa;Password=x;Initial
            ' Catalog=db" keeps only its Data Source and Initial Catalog entries.
            If mDataProvider IsNot Nothing AndAlso Not mDataProvider.DataSource.NullorEmpty Then
                Dim builder As System.Data.Common.DbConnectionStringBuilder = mDataProvider._myClass()
                builder.Remove("Provider")
                builder.Remove("PersistSecurityInfo")
                builder.Remove("Data Provider")
                builder.Remove("Password")
                builder.Remove("UID")
                builder.Remove("Integrated Security")
                builder.Remove("Enlist")
                builder.Remove("Pooling")
                builder.Remove("User ID")
                builder.Remove("Persist Security Info")
                builder.Remove("Min Pool Size")
                builder.Remove("Max Pool Size")
                mConnectionString = builder.ConnectionString
            End If

            If mDataProvider Is Nothing Then
                mAutoTitle = True
            End If
        End Set
    End Property

    Public Property DisableExtendedProviders() As Boolean

    Public Property LockDataSourceType() As Boolean
        Get
            Return mLockDataSourceType
        End Get
        Set(ByVal value As Boolean)
            mLockDataSourceType = value
        End Set
    End Property

    Public Property HideDataSourceTypeProperties() As Boolean
        Get
            Return mHideDataSourceTypeProperties
        End Get
        Set(ByVal value As Boolean)
            mHideDataSourceTypeProperties = value
        End Set
    End Property

    <DisplayName("Data Source Type"), Category("Data"), DefaultValue(GetType(DataSourceTypes), _
        "Microsoft SQL Server"), _
        Description("Gets or sets the Data Source Type associated with the Data Connection.")> Public Property DataSourceType() As DataSourceTypes
        Get
            Return _dataSourceType
        End Get
        Set(ByVal Value As DataSourceTypes)
            _dataSourceType = Value

            ' Re-assigning the current type keeps the existing provider. A new type creates a new
            ' provider through the DataConnection setter, which may overwrite the connection
            ' string.
            If mDataProvider Is Nothing OrElse _dataSourceType <> mDataProvider.DataSourceType Then
                DataConnection = DataConnectionBase.CreateDataSource(_dataSourceType)
            End If
        End Set
    End Property


    <DisplayName("Start Position"), Category("Behavior"), DefaultValue(GetType(FormStartPosition), _
    "WindowsDefaultLocation"), _
    Description("The Windows Default Location of the Connection Dialog.")> Public Property StartPosition() As FormStartPosition
        Get
            Return mStartPosition
        End Get
        Set(ByVal Value As FormStartPosition)
            mStartPosition = Value
        End Set
    End Property

    <DisplayName("Connection String"), Category("Data"), Description("Gets or sets the Connection String associated with the Data Connection.")> Public Property ConnectionString() As String
        Get
            Return mConnectionString
        End Get
        Set(ByVal Value As String)
            mConnectionString = Value

            ' The provider is rebuilt only when none exists or its string differs. The
            ' DataConnection setter may store the stripped string in mConnectionString, and the
            ' next line then gives the provider the full Value. After this, the getter can return
            ' less than was set.
            If mDataProvider Is Nothing OrElse _
                mDataProvider IsNot Nothing AndAlso Not String.Equals(mDataProvider.ConnectionString, mConnectionString) Then
                DataConnection = DataConnectionBase.FromString(mConnectionString)

                mDataProvider._ConnectionString = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This and the next three properties read through to the current provider and return Nothing
    ''' when there is none.
    ''' </summary>
    <[ReadOnly](True), DisplayName("Server Name"), Category("Data"), Description("The Name of the Server used in the Connection String.")> Public ReadOnly Property ServerName() As String
        Get
            If Not mDataProvider Is Nothing Then
                Return mDataProvider.ServerName
            End If
            Return Nothing
        End Get
    End Property

    <Category("Data")> Public ReadOnly Property Database() As String
        Get
            If Not mDataProvider Is Nothing Then
                Return mDataProvider.DataBase
            End If
            Return Nothing
        End Get
    End Property

    <Category("Data")> Public ReadOnly Property UserID() As String
        Get
            If Not mDataProvider Is Nothing Then
                Return mDataProvider.UserID
            End If
            Return Nothing
        End Get
    End Property

    <Category("Data")> Public ReadOnly Property Password() As String
        Get

            If mDataProvider IsNot Nothing Then
                Return mDataProvider.Password
            End If

            Return Nothing
        End Get
    End Property

    <Category("Appearance"), DefaultValue("Connection String Dialog")> Public Overloads Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
        End Set
    End Property

    <Category("Appearance")> Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' A new instance has no text yet, so the check passes and the default caption is applied.
    ''' </summary>
    Public Sub New()

        mStartPosition = FormStartPosition.WindowsDefaultLocation

        If mText Is Nothing OrElse mText.Length = 0 Then
            Text = "Connection String Dialog"
        End If
    End Sub

    Public Sub New(ByVal dataSourceKind As DataSourceTypes)

        Me.New()

        DataSourceType = dataSourceKind
    End Sub

    ''' <summary>
    ''' The field is written directly and bypasses the ConnectionString setter, so the provider
    ''' created for the type is not rebuilt from connString. Passing Nothing keeps whatever string
    ''' the type assignment left.
    ''' </summary>
    Public Sub New(ByVal dataSourceKind As DataSourceTypes, ByVal connString As String)

        Me.New(dataSourceKind)

        If connString IsNot Nothing Then
            mConnectionString = connString
        End If
    End Sub

    Private Sub StandardDialog()

    End Sub

    ''' <summary>
    ''' Does nothing for a Nothing form. When the type is known, the stored connection string is
    ''' first replaced by the type's own builder string. A provider is then created from the type
    ''' and that string.
    ''' </summary>
    Public Sub PopulateData(ByVal Dialog As DataConnectionForm)

        If Dialog IsNot Nothing Then
            With Dialog
                If mAutoTitle Then
                    Dialog.Title = Nothing
                Else
                    Dialog.Title = Me.Title
                End If

                Dialog.AllowedProviders = Me.AllowedProviders
                Dialog.FilteredProviders = Me.FilteredProviders
                Dialog.LockDataSourceType = Me.LockDataSourceType
                Dialog.HideDataSourceTypeProperties = Me.HideDataSourceTypeProperties


                ' If the type lookup returns Nothing, mConnectionString keeps its current value.
                Dim dds As DataSourceType = Core.DataSourceType.GetDataSourceType(Me.DataSourceType)
                Dim provider As DataConnectionBase

                If dds IsNot Nothing Then
                    Dim builder As System.Data.Common.DbConnectionStringBuilder = dds.DataProviderCollectionBase

                    builder.Remove("Provider")
                    builder.Remove("PersistSecurityInfo")
                    builder.Remove("Data Provider")
                    builder.Remove("Password")
                    builder.Remove("UID")
                    builder.Remove("Integrated Security")
                    builder.Remove("Enlist")
                    builder.Remove("Pooling")
                    builder.Remove("User ID")
                    builder.Remove("Persist Security Info")
                    builder.Remove("Min Pool Size")
                    builder.Remove("Max Pool Size")

                    mConnectionString = builder.ConnectionString
                End If

                ' A missing string is passed as an empty one, so CreateDataSource never receives
                ' Nothing.
                Dim connString As String = mConnectionString
                If connString Is Nothing Then
                    connString = ""
                End If

                ' Creation errors are passed to the caller. mDataProvider changes only on success, but the
                ' form receives provider even when it is Nothing.
                Try
                    provider = DataConnectionBase.CreateDataSource(DataSourceType, connString)
                Catch
                    Throw
                End Try
                If provider IsNot Nothing Then
                    mDataProvider = provider
                End If
                Dialog.ConnectionProvider = provider
            End With
        End If
    End Sub

    ''' <summary>
    ''' Without a provider this does nothing, and the provider's own result is not returned.
    ''' </summary>
    Public Sub TestConnection()
        Dim prov As DataConnectionBase = mDataProvider
        If prov IsNot Nothing Then
            prov.TestConnection()
        End If
    End Sub

    ''' <summary>
    ''' This overload always uses WindowsDefaultLocation and ignores the StartPosition property.
    ''' Cancel or any result other than OK leaves the component unchanged, and the form is disposed
    ''' after its result is read.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal Owner As IWin32Window) As DialogResult
        Using Dialog As New DataConnectionForm

            PopulateData(Dialog)

            With Dialog
                .StartPosition = FormStartPosition.WindowsDefaultLocation


                Dim ShowResult As DialogResult = .ShowDialog(Owner)
                If ShowResult = DialogResult.OK Then
                    ReadDialogResult(Dialog)
                End If

                Return ShowResult
            End With
        End Using
    End Function

    ''' <summary>
    ''' Only the connection string is copied back; the provider and the data source type keep their
    ''' values.
    ''' </summary>
    Private Sub ReadDialogResult(ByVal Dialog As DataConnectionForm)
        If Dialog IsNot Nothing Then
            mConnectionString = Dialog.ConnectionString
        Else
            Return
        End If
    End Sub

    Public Overloads Function ShowDialog() As DialogResult
        Using Dialog As New DataConnectionForm

            PopulateData(Dialog)

            With Dialog
                ' Nothing converts to the enum's zero value, Manual, so a Manual setting is
                ' replaced with WindowsDefaultLocation and kept.
                If Me.StartPosition = Nothing Then
                    Me.StartPosition = FormStartPosition.WindowsDefaultLocation
                End If
                .StartPosition = Me.StartPosition


                Dim ShowResult As DialogResult = .ShowDialog()
                If ShowResult = DialogResult.OK Then
                    ReadDialogResult(Dialog)
                End If

                Return ShowResult
            End With
        End Using
    End Function
End Class


End Namespace
