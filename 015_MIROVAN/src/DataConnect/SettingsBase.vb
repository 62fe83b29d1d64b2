Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Serialization
Imports System.Reflection

Namespace DataConnect
''' <summary>
''' XML-serialized settings. The Loaded and Saved events are Shared, so listeners hear about every
''' instance, not just one.
''' </summary>
<System.Serializable()> <XmlType(TypeName:="SettingsBase")> <XmlRoot("SettingsBase")> Public Class SettingsBase
    Dim _SharedSettings As String
    Dim _UserSettings As String
    Dim _AppDataSettings As String
    Dim _EXESettings As String

    ''' <summary> Settings has been successfully loaded. </summary>
    Public Shared Event SettingsLoaded(s As SettingsBase)
    ''' <summary> Settings has been successfully saved. </summary>
    Public Shared Event SettingsSaved(s As SettingsBase)

    ''' <summary> Settings object. </summary>
    Public Sub New()
        'required for serialization
        'Set the defaults
        Me.SetDefaults()
    End Sub

    ''' <summary> Settings constructor. </summary>
    ''' <param name="filePath"> The file path used for loading and saving. </param>
    Public Sub New(filePath As String)
        ' Null also fails this check, because VB compares Nothing as equal to "". A path ending in
        ' a separator throws as well. Only validation happens here; defaults are not applied and
        ' the path is not kept.
        If IO.Path.GetFileName(filePath) = "" Then Throw New ArgumentException("The file path is invalid. It should consist of the complete file location.")
        'default settings should not load fom it here. it should be done separately.
    End Sub

    ''' <summary> User settings file path. </summary>
    <System.Xml.Serialization.XmlIgnore()> <System.ComponentModel.Browsable(False)> Public Property SharedSettingsFilePath As String
        Get
            ' The path is resolved on the first read and cached. Setting it to an empty string
            ' makes the next read resolve it again.
            If String.IsNullOrEmpty(_SharedSettings) Then _SharedSettings = GetSharedSettingsFile(dc.app.Name)

            Return _SharedSettings
        End Get
        Set(value As String)
            _SharedSettings = value
        End Set
    End Property

    ''' <summary> .exe shared settings file path. </summary>
    <System.Xml.Serialization.XmlIgnore()> <System.ComponentModel.Browsable(False)> Public ReadOnly Property EXESettingsFilePath As String
        Get
            ' This is not cached, so it is recomputed on every read.
            Return GetEXESettingsFile()
        End Get
    End Property

    ''' <summary> AppdataSettings settings file path. </summary>
    <System.ComponentModel.Browsable(False)> <System.Xml.Serialization.XmlIgnore()> Public ReadOnly Property AppDataSettingsFilePath As String
        Get
            If String.IsNullOrEmpty(_AppDataSettings) Then _AppDataSettings = GetAppDataSettingsFile(dc.app.Name)
            Return _AppDataSettings
        End Get
    End Property

    ''' <summary> Sets the settings to their default states. </summary>
    Public Overridable Sub SetDefaults()
        'this is a place where you set the defaults in case the user does not have it set.

        If String.IsNullOrEmpty(SharedSettingsFilePath) Then
            ' This fallback applies only when the lookup above yields an empty path.
            Me.SharedSettingsFilePath = IO.Path.Combine(DataConnect.GetCollaborationPath(), "GlobalUserSettings.xml")
        End If

    End Sub

    ''' <summary> Check if a settings file exists in the provided location. </summary>
    ''' <returns> True if the file is found. </returns>
    Function Exists() As Boolean
        If File.Exists(SharedSettingsFilePath) = True Then Return True Else Return False
    End Function

    ''' <summary> Loads settings. </summary>
    ''' <returns>Returns True if the settings exist in the application's collaboration directory.</returns>
    Overridable Function Load() As Boolean
        ' SettingsLoaded is raised only after a successful read. A missing file gets defaults
        ' written and returns False, so listeners see SettingsSaved instead.
        If ReadFile(SharedSettingsFilePath) = True Then
            RaiseEvent SettingsLoaded(Me)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary> Reads the serialized text file and returns it as a SettingsBase object. </summary>
    ''' <param name="filePath"> The file path to be loaded. </param>
    ''' <returns>Returns True if the settings file was loaded.</returns>
    Function ReadFile(filePath As String) As Boolean
        'Determine if the file already exists
        Dim su As New SettingsBase(filePath)
        If File.Exists(filePath) = True Then
            'The file exists, so lets load it up

            Dim formatter As New System.Xml.Serialization.XmlSerializer(GetType(SettingsBase))
            Dim fileStream As FileStream = Nothing


            Try
                fileStream = New FileStream(filePath, FileMode.Open)
                ' An instance cannot replace itself, so the file is deserialized into a separate
                ' object and its values are copied onto Me.
                su = DirectCast(formatter.Deserialize(fileStream), SettingsBase)
                If su IsNot Nothing Then
                    For Each pi As PropertyInfo In su.GetType().GetProperties()
                        ' Read-only and indexed properties are skipped, as are XmlIgnore ones.
                        ' That keeps the file path properties at their current values rather than
                        ' whatever the file held.
                        If pi.CanRead AndAlso pi.CanWrite AndAlso pi.GetIndexParameters().Length = 0 AndAlso Not Attribute.IsDefined(pi, GetType(XmlIgnoreAttribute)) Then
                            pi.SetValue(Me, pi.GetValue(su, Nothing), Nothing)
                        End If
                    Next
                End If

                Return True
            Catch exp As Exception

                ' Any open or parse error returns False and raises no event. If deserialization
                ' fails, the properties keep their prior values.
                Return False
            Finally
                If Not (fileStream Is Nothing) Then
                    fileStream.Close()
                End If
            End Try
        Else    'Else we will create a new settings file
            'Set the default
            SetDefaults()
            ' Creating the missing file still returns False, so callers treat a first run as "not
            ' loaded".
            WriteFile(filePath)
            Return False
        End If
    End Function

    ''' <summary> Reads the serialized text file in the app's specified collaboration folder and returns it as a SettingsBase object. </summary>
    Function ReadSettings() As Boolean
        ' Unlike ReadFile, a missing file is not created here; this just returns False.
        If File.Exists(SharedSettingsFilePath) = True Then Return ReadFile(SharedSettingsFilePath) Else Return False
    End Function

    ''' <summary> Saves the settings to the hard drive. </summary>
    Overridable Sub Save()
        WriteFile(SharedSettingsFilePath)
    End Sub

    ''' <summary> Writes the serialized version of the Settings object to the designated location.  </summary>
    ''' <param name="filePath"> The file path to be saved to. </param>
    Sub WriteFile(filePath As String)
        Dim formatter As New System.Xml.Serialization.XmlSerializer(GetType(SettingsBase))
        Dim fs As FileStream = Nothing
        ' FileMode.Create truncates an existing file. Any failure ends in the empty Catch with no
        ' event and nothing reported to the caller.
        Try
            'CreateFile
            fs = New FileStream(filePath, FileMode.Create)
            formatter.Serialize(fs, Me)
            ' This is raised only after Serialize returns without error.
            RaiseEvent SettingsSaved(Me)
        Catch exp As Exception
        Finally
            If Not (fs Is Nothing) Then
                fs.Close()
            End If
        End Try
    End Sub

    ''' <summary> Saves the settings to the collaboration folder. </summary>
    Sub WriteSettings()
        ' Same target as Save, but this is not Overridable, so subclass overrides of Save are
        ' bypassed.
        WriteFile(SharedSettingsFilePath)
    End Sub

End Class
End Namespace
