Imports System.Security.Cryptography
Imports StoreSettings = MIROVAN.DataAssetEngine.My.MySettings

''' <summary>
''' The globals of the option pages: the active data store profile. The store's type and
''' connection string are the DataStoreType / DataStoreConnectionString settings that
''' DataStore.Initialize reads, so a change here is the one the store opens next.
''' </summary>
Public Module DataStoreGlobals

    ''' <summary>
    ''' The store kinds the option pages treat apart; a store of any other kind is a server store.
    ''' </summary>
    Public Enum gConEnumDatastoreType
        eMemCache = -1
        eAccessDB = Global.MIROVAN.DataConnect.Core.DataSourceTypes.Microsoft_Access
    End Enum

    Public gCon As New DataStoreProfiles
    Public gDefaultDatasourceAutoConnect As Boolean
    Public gDefaultDataEncryptionType As CipherMode = CipherMode.CBC
    Public gAutoSaveHashTables As Boolean

    ''' <summary>
    ''' The name of the program's data store (by default its database's name).
    ''' </summary>
    Public Property gDefaultDatasourceName As String
        Get
            Return If(AppData.DataAssetStore.GetDataName(), "")
        End Get
        Set(value As String)
            AppData.DataAssetStore.Name = value
        End Set
    End Property

    Public Property gDefaultDatasourceFilePath As String
        Get
            Return Configuration.Settings.DefaultDataStoreFile
        End Get
        Set(value As String)
            Configuration.Settings.DefaultDataStoreFile = value
        End Set
    End Property

    Public Property gDefaultDataStoreType As Global.MIROVAN.DataConnect.Core.DataSourceTypes
        Get
            Return CType([Enum].Parse(GetType(Global.MIROVAN.DataConnect.Core.DataSourceTypes), StoreSettings.Default.DataStoreType), Global.MIROVAN.DataConnect.Core.DataSourceTypes)
        End Get
        Set(value As Global.MIROVAN.DataConnect.Core.DataSourceTypes)
            StoreSettings.Default.DataStoreType = value.ToString
        End Set
    End Property

    Public Property gDefaultDatasourceConnStr As String
        Get
            Return StoreSettings.Default.DataStoreConnectionString
        End Get
        Set(value As String)
            StoreSettings.Default.DataStoreConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Set when an option page's value changes; the page's SaveSettings keeps it.
    ''' </summary>
    Public gOptionsChanged As Boolean

    Public Sub SetOptionsChanged()
        gOptionsChanged = True
    End Sub

    Public Function GetDataStoreTypeDescription(ByVal StoreType As Global.MIROVAN.DataConnect.Core.DataSourceTypes) As String
        Dim field As Reflection.FieldInfo = GetType(Global.MIROVAN.DataConnect.Core.DataSourceTypes).GetField(StoreType.ToString)
        If field Is Nothing Then Return StoreType.ToString
        Dim desc As ComponentModel.DescriptionAttribute = CType(Attribute.GetCustomAttribute(field, GetType(ComponentModel.DescriptionAttribute)), ComponentModel.DescriptionAttribute)
        Return If(desc Is Nothing, StoreType.ToString, desc.Description)
    End Function

    ''' <summary>
    ''' The font of new surfaces: the program's default font, whose family and size are settings.
    ''' </summary>
    Public Property gDefaultCodeNameFont As Font
        Get
            Return AppUI.Settings.GetDefaultFont()
        End Get
        Set(value As Font)
            AppUI.Settings.DefaultFontFamily = value.Name
            AppUI.Settings.DefaultFontSize = value.SizeInPoints
        End Set
    End Property

    ''' <summary>
    ''' The font of query results: the font of the main window's results grid.
    ''' </summary>
    Public ReadOnly Property gDefaultDAMAResultFontName As Font
        Get
            Return fEditor.DataTableResultsGrid.Font
        End Get
    End Property

    ''' <summary>
    ''' The code viewer: the main window, whose XML results editor shows the code of results. Where
    ''' it is not open (the options opened from another window) it is opened.
    ''' </summary>
    Public ReadOnly Property fEditor As frmDataAdmin
        Get
            If AppUI.ReportingDataView Is Nothing OrElse AppUI.ReportingDataView.IsDisposed Then AppUI.ShowDataAdmin()
            Return AppUI.ReportingDataView
        End Get
    End Property

    ''' <summary>
    ''' Fills a box with the data store types, by their descriptions.
    ''' The chosen item stays chosen.
    ''' </summary>
    Public Sub PopulateDataStores(ByVal Combo As ComboBox)
        Dim selected As Object = Combo.SelectedItem
        Combo.Items.Clear()
        For Each StoreType As Global.MIROVAN.DataConnect.Core.DataSourceTypes In [Enum].GetValues(GetType(Global.MIROVAN.DataConnect.Core.DataSourceTypes))
            Combo.Items.Add(GetDataStoreTypeDescription(StoreType))
        Next
        Combo.SelectedItem = selected
    End Sub

    ''' <summary>
    ''' Fills a box with the font families of this machine. The text shown stays.
    ''' </summary>
    Public Sub PopulateFonts(ByVal Combo As ComboBox)
        Dim text As String = Combo.Text
        Combo.Items.Clear()
        For Each family As FontFamily In FontFamily.Families
            Combo.Items.Add(family.Name)
        Next
        Combo.Text = text
    End Sub

    Public Function GetCipherModeDescription(ByVal Mode As CipherMode) As String
        Select Case Mode
            Case CipherMode.CBC : Return "Cipher Block Chaining (CBC)"
            Case CipherMode.ECB : Return "Electronic Codebook (ECB)"
            Case CipherMode.OFB : Return "Output Feedback (OFB)"
            Case CipherMode.CFB : Return "Cipher Feedback (CFB)"
            Case CipherMode.CTS : Return "Cipher Text Stealing (CTS)"
        End Select
        Return Mode.ToString
    End Function

    ''' <summary>
    ''' The named data profiles: the active one's connection is the store's setting.
    ''' </summary>
    Public Class DataStoreProfiles

        Public Sub SetADODatasourceItem(ByVal Name As String, ByVal ConnectionString As String)
            gDefaultDatasourceName = Name
            gDefaultDatasourceConnStr = ConnectionString
            ' Mono writes a setting that was never set as blank, so the store's type is set again
            ' before the settings are kept.
            StoreSettings.Default.DataStoreType = StoreSettings.Default.DataStoreType
            ' Kept, so the next start (and the next store made) opens this profile.
            StoreSettings.Default.Save()
        End Sub

        ''' <summary>
        ''' The type of the named profile, by its description; "" for a name that is no profile.
        ''' </summary>
        Public Function GetADODatasourceTypeByName(ByVal Name As String) As String
            If Name <> gDefaultDatasourceName Then Return ""
            Return GetDataStoreTypeDescription(gDefaultDataStoreType)
        End Function

        Public Sub SetADODatasourceAutoLoad(ByVal Name As String, ByVal FilePath As String)
            gDefaultDatasourceName = Name
            gDefaultDatasourceFilePath = FilePath
        End Sub

    End Class

End Module

''' <summary>
''' The data profile's cipher: AES in the profile's cipher mode.
''' </summary>
Public Class MIROVANServiceCipher

    Public ReadOnly Property Cipher As System.Security.Cryptography.Aes

    Public Sub New()
        Cipher = System.Security.Cryptography.Aes.Create()
        Cipher.Mode = gDefaultDataEncryptionType
    End Sub

End Class

''' <summary>
''' The data profile wizard. BuildTree takes the active profile as its starting point and lays
''' out its fields.
''' </summary>
Public Class DataProfileWizardDialog
    Inherits Form

    Public Property CanCancel As Boolean
    Public Property DataProfileName As String
    Public Property xmlDataCommandFile As String
    Public Property ConnectionString As String
    Public Property DataStoreType As Global.MIROVAN.DataConnect.Core.DataSourceTypes
    Public Property DataEncryption As CipherMode

    Private ReadOnly NameBox As New TextBox With {.Name = "NameBox", .Dock = DockStyle.Top}
    Private ReadOnly TypeBox As New ComboBox With {.Name = "TypeBox", .Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
    Private ReadOnly ConnectionBox As New TextBox With {.Name = "ConnectionBox", .Dock = DockStyle.Top}

    Public Sub BuildTree()
        DataProfileName = gDefaultDatasourceName
        xmlDataCommandFile = gDefaultDatasourceFilePath
        ConnectionString = gDefaultDatasourceConnStr
        DataStoreType = gDefaultDataStoreType
        DataEncryption = gDefaultDataEncryptionType
        ' The profile's name, store type and connection string, to choose from there; OK keeps them.
        Controls.Clear()
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        buttons.Controls.AddRange(New Control() {New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Enabled = CanCancel}, ok})
        AcceptButton = ok
        PopulateDataStores(TypeBox)
        TypeBox.SelectedIndex = Array.IndexOf([Enum].GetValues(GetType(Global.MIROVAN.DataConnect.Core.DataSourceTypes)), DataStoreType)
        NameBox.Text = DataProfileName
        ConnectionBox.Text = ConnectionString
        Controls.AddRange(New Control() {ConnectionBox, New Label With {.Text = "Connection String", .Dock = DockStyle.Top}, TypeBox, New Label With {.Text = "Data Store Type", .Dock = DockStyle.Top},
                                         NameBox, New Label With {.Text = "Data Profile Name", .Dock = DockStyle.Top}, buttons})
        Size = New Size(520, 220)
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub DataProfileWizardDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If DialogResult <> DialogResult.OK Then Return
        DataProfileName = NameBox.Text
        DataStoreType = CType([Enum].GetValues(GetType(Global.MIROVAN.DataConnect.Core.DataSourceTypes)).GetValue(TypeBox.SelectedIndex), Global.MIROVAN.DataConnect.Core.DataSourceTypes)
        ConnectionString = ConnectionBox.Text
    End Sub

End Class
