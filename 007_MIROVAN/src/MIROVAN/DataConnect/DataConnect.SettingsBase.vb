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
    End Sub

    Public Overridable Sub SetDefaults()

    End Sub

    Public Function Exists() As Boolean

    End Function

    Public Overridable Function Load() As Boolean

    End Function

    Public Function ReadFile(ByVal FilePath As String) As Boolean

    End Function

    Public Function ReadSettings() As Boolean

    End Function

    Public Overridable Sub Save()

    End Sub

    Public Sub WriteFile(ByVal FilePath As String)

    End Sub

    Public Sub WriteSettings()

    End Sub

#End Region

End Class
End Namespace
