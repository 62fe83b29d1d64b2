Option Strict On
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry

Namespace MIROVAN.DataConnect

''' <summary>
''' Fixes the XML type and root names as "SettingsBase" when this class is serialized.
''' </summary>
<Serializable(), _
XmlType(TypeName:="SettingsBase"), _
XmlRoot("SettingsBase")> _
Public Class SettingsBase

#Region " Declarations "

    Private m_SharedSettingsFilePath As String
    ''' <summary>
    ''' These paths start as empty strings; the shared path stays Nothing until it is set.
    ''' </summary>
    Private m_EXESettingsFilePath As String = ""
    Private m_AppDataSettingsFilePath As String = ""
    Private m_WorkingFilePath As String = ""

#End Region

#Region " Properties "

    ''' <summary>
    ''' XmlIgnore keeps the file locations out of the serialized settings, and Browsable(False)
    ''' hides them from property grids.
    ''' </summary>
    <Browsable(False), _
    XmlIgnore()> _
    Public Property SharedSettingsFilePath() As String
        Get
            Return m_SharedSettingsFilePath
        End Get
        Set(ByVal value As String)
            m_SharedSettingsFilePath = value
        End Set
    End Property
    ''' <summary>
    ''' The settings object that loading and saving work on (a derived settings class sets it to
    ''' itself before calling the base Load or Save).
    ''' </summary>
    <Browsable(False), _
    XmlIgnore()> _
    Public Property Configuration() As SettingsBase

    <Browsable(False), _
        XmlIgnore()> _
    Public ReadOnly Property EXESettingsFilePath() As String
        Get
            Return Me.m_EXESettingsFilePath
        End Get
    End Property

    <Browsable(False), _
        XmlIgnore()> _
    Public ReadOnly Property AppDataSettingsFilePath() As String
        Get
            Return Me.m_AppDataSettingsFilePath
        End Get
    End Property

#End Region

#Region " Events "

    ''' <summary>
    ''' These events are Shared, so one handler covers every instance and the sender shows which
    ''' instance raised it.
    ''' </summary>
    Public Shared Event SettingsLoaded(ByVal sender As [SettingsBase])

    Public Shared Event SettingsSaved(ByVal sender As [SettingsBase])

#End Region

#Region " Public Methods "

    Public Sub New()
    End Sub

    Public Sub New(ByVal FilePath As String)
        m_WorkingFilePath = FilePath
    End Sub

    Public Overridable Sub SetDefaults()

    End Sub

    Public Function Exists() As Boolean
        Return IO.File.Exists(GetWorkingFilePath())
    End Function

    ''' <summary>
    ''' Reads the settings file into Configuration; without a file the defaults are set.
    ''' </summary>
    Public Overridable Function Load() As Boolean
        If Configuration Is Nothing Then Configuration = Me
        If Not Exists() Then
            Configuration.SetDefaults()
            Return True
        End If
        Return ReadFile(GetWorkingFilePath())
    End Function

    ''' <summary>
    ''' Copies the settings of an XML settings file into Configuration (its public read/write
    ''' properties that XML serialization keeps).
    ''' </summary>
    Public Function ReadFile(ByVal FilePath As String) As Boolean
        If Configuration Is Nothing Then Configuration = Me
        Dim loaded As Object
        Using reader As New IO.StreamReader(FilePath)
            loaded = New XmlSerializer(Configuration.GetType()).Deserialize(reader)
        End Using
        For Each prop As Reflection.PropertyInfo In Configuration.GetType().GetProperties()
            If prop.CanRead AndAlso prop.CanWrite AndAlso prop.GetIndexParameters().Length = 0 AndAlso
               Not prop.IsDefined(GetType(XmlIgnoreAttribute), True) AndAlso prop.GetSetMethod() IsNot Nothing AndAlso Not prop.GetSetMethod().IsStatic Then
                prop.SetValue(Configuration, prop.GetValue(loaded, Nothing), Nothing)
            End If
        Next
        RaiseEvent SettingsLoaded(Configuration)
        Return True
    End Function

    Public Function ReadSettings() As Boolean
        Return Load()
    End Function

    ''' <summary>
    ''' Writes Configuration to the settings file.
    ''' </summary>
    Public Overridable Sub Save()
        WriteFile(GetWorkingFilePath())
    End Sub

    Public Sub WriteFile(ByVal FilePath As String)
        If Configuration Is Nothing Then Configuration = Me
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FilePath))
        Using writer As New IO.StreamWriter(FilePath)
            Dim serializer As New XmlSerializer(Configuration.GetType())
            serializer.Serialize(writer, Configuration)
        End Using
        RaiseEvent SettingsSaved(Configuration)
    End Sub

    Public Sub WriteSettings()
        Save()
    End Sub

    ''' <summary>
    ''' The file given to the constructor, else one in the user's application data folder named
    ''' after the settings' type.
    ''' </summary>
    Private Function GetWorkingFilePath() As String
        If m_WorkingFilePath = "" Then
            Dim settingsType As Type = If(Configuration, Me).GetType()
            m_AppDataSettingsFilePath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "MIROVAN", settingsType.FullName & ".xml")
            m_WorkingFilePath = m_AppDataSettingsFilePath
        End If
        Return m_WorkingFilePath
    End Function

#End Region

End Class
End Namespace
