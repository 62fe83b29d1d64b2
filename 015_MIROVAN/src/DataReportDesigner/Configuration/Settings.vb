' Holds the designer's user preferences and moves them between three stores: an XML file, the
' application's My.Settings, and the per-user Windows Run registry key. Load builds the file path
' under the user's application data folder and hands it to ReadFile, which deserializes it or
' falls back to a default instance. Save copies the properties into My.Settings, persists them,
' then raises the shared SettingsSaved event; it does not write the XML file, which only WriteFile
' does. PDFSettings is written to the XML file but is never copied to or from My.Settings.
Imports System.Drawing
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace DataReportDesigner.Configuration


    ''' <summary>
    ''' XmlSerializer turns each public read/write property into an element and needs the implicit
    ''' public parameterless constructor.
    ''' </summary>
    <Serializable()>
    Public Class Settings

#Region " Properties "

        Public Property RSSFeedStoreFile As String
        Public Property ShowSplash As Boolean
        Public Property ShowTools As Boolean
        Public Property ShowManager As Boolean
        Public Property ReadOnlyOutput As Boolean
        Public Property ReportFontFamily As String
        Public Property ReportFontSize As Single
        Public Property PDFSettings As ContentConvertor.PDFDocument.Settings

        ''' <summary>
        ''' True while the program runs from its tray menu: closing a tools window then only hides it.
        ''' Not written to the settings file.
        ''' </summary>
        <XmlIgnore()>
        Public Property UsingStartMenu As Boolean

#End Region

#Region " Events "

        ''' <summary>
        ''' Shared, so any instance's Save notifies handlers attached to the class itself.
        ''' </summary>
        Public Shared Event SettingsSaved()

#End Region

#Region " Methods "

        ''' <summary>
        ''' Checks only the default file that Load reads, not a path passed to ReadFile; it uses no
        ''' instance state.
        ''' </summary>
        Public Function Exists() As Boolean
            Return File.Exists(GetIDOutputPath() & "Settings.dat")
        End Function

        ''' <summary>
        ''' The folder the designer keeps its settings file in: the user's application data,
        ''' under the company and application names that FormMetrics uses, ending in a separator.
        ''' </summary>
        Private Shared Function GetIDOutputPath() As String
            ' The trailing separator lets callers append a file name with & directly.
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "MIROVAN", "DataReportDesigner") & Path.DirectorySeparatorChar
        End Function

        Public Shared Function Load() As Settings
            Dim settingsPath As String = GetIDOutputPath() & "Settings.dat"
            Return Settings.ReadFile(settingsPath)
        End Function

        ''' <summary>
        ''' Any failure, whether a missing file, a locked file, malformed XML or a type mismatch,
        ''' yields a new instance with default values: strings Nothing, flags False, size 0. Callers
        ''' therefore cannot tell a missing file from a corrupt one.
        ''' </summary>
        Public Shared Function ReadFile(ByVal e As String) As Settings

            If IO.File.Exists(e) Then

                Dim stream As IO.FileStream = Nothing

                Try

                    stream = New IO.FileStream(e, IO.FileMode.Open, IO.FileAccess.Read)

                    Dim xmlReaderSettings As New XmlReaderSettings()
                    xmlReaderSettings.IgnoreWhitespace = True

                    Dim xmlReader As System.Xml.XmlReader _
                        = System.Xml.XmlReader.Create(stream, xmlReaderSettings)

                    Dim dserl As New XmlSerializer(GetType(Settings))

                    ' The Finally block still runs after this Return, so the stream is closed on
                    ' success as well as on failure.
                    Return CType(dserl.Deserialize(xmlReader), Settings)

                Catch generatedExceptionName As Exception

                    Return New Settings()

                Finally
                    If stream IsNot Nothing Then stream.Close()


                End Try
            Else

                Return New Settings()

            End If

        End Function

        ''' <summary>
        ''' Loads settings from My.Settings object.
        ''' </summary>
        Public Shared Function LoadMySettings() As Settings
            ' PDFSettings stays Nothing and UsingStartMenu stays False, because My.Settings holds
            ' neither.
            Dim p As New Settings

            With p
                .RSSFeedStoreFile = My.Settings.RSSFeedStoreFile
                .ShowTools = My.Settings.ShowTools
                .ShowSplash = My.Settings.ShowSplash
                .ShowManager = My.Settings.ShowManager
                .ReadOnlyOutput = My.Settings.ReadOnlyOutput

                .ReportFontFamily = My.Settings.ReportFontFamily
                .ReportFontSize = My.Settings.ReportFontSize
            End With

            Return p
        End Function

        ''' <summary>
        ''' Takes Object and uses TryCast, so an argument that is not a Settings instance is
        ''' ignored. It copies the same seven properties that LoadMySettings reads, in the other
        ''' direction.
        ''' </summary>
        Private Shared Sub SettingsSaving(ByVal e As Object)

            Dim s As Settings = TryCast(e, Settings)

            If s IsNot Nothing Then

                With My.Settings

                    .RSSFeedStoreFile = s.RSSFeedStoreFile
                    .ShowTools = s.ShowTools
                    .ShowSplash = s.ShowSplash
                    .ShowManager = s.ShowManager
                    .ReadOnlyOutput = s.ReadOnlyOutput
                    .ReportFontFamily = s.ReportFontFamily
                    .ReportFontSize = s.ReportFontSize

                End With

            End If

        End Sub

        Public Sub Save()

            ' My.Settings is saved before the event is raised, so handlers that read My.Settings
            ' already see the new values.
            Me.SaveMySettings()
            RaiseEvent SettingsSaved()

        End Sub

        Public Sub WriteFile(ByVal path As String)

            ' FileMode.Create truncates any existing file. The file is opened before the Try, so
            ' an error while opening reaches the caller, while an error while serializing is
            ' caught by the empty Catch.
            Dim stream As New System.IO.FileStream(path, System.IO.FileMode.Create)

            Try

                Dim ser As New XmlSerializer(GetType(Settings))

                Dim writerSettings As New XmlWriterSettings()
                writerSettings.Encoding = System.Text.Encoding.ASCII
                writerSettings.IndentChars = ControlChars.Tab

                writerSettings.Indent = True

                Dim xml As System.Xml.XmlWriter _
                    = XmlWriter.Create(stream, writerSettings)

                ser.Serialize(xml, Me)

            Catch
            Finally
                stream.Close()
            End Try

        End Sub

        Public Sub SaveMySettings()

            SettingsSaving(Me)
            My.Settings.Save()

        End Sub

        ''' <summary>
        ''' Generates a font based on the current settings for report generation
        ''' </summary>
        Public Function GetReportFont() As Font
            ' Values from a default instance do not work here: a family name that is not
            ' installed, or a size of 0, makes these constructors throw.
            Dim n As FontFamily = New FontFamily(ReportFontFamily)
            Dim q As Single = ReportFontSize

            Return New Font(n, q)
        End Function

        ''' <summary>
        ''' Sets the application auto-start option in Windows
        ''' </summary>
        Public Shared Sub SetAutoStart(Optional ByVal e As Boolean = True)
            Dim n = System.AppDomain.CurrentDomain.BaseDirectory
            ' The executable's name is taken from the entry assembly's name, and
            ' GetFileNameWithoutExtension drops everything after the last dot. For example, an
            ' assembly named "A.B" gives the path "A.exe".
            Dim m = IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetEntryAssembly.GetName.Name)

            Dim path = IO.Path.Combine(n, m & ".exe")
            Dim kn = "MIROVAN.DataReportDesigner"

            Using runKey = Microsoft.Win32.Registry.CurrentUser. _
                OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

                If e Then
                    runKey.SetValue(kn, path)
                Else
                    ' Passing False means deleting a value that is not there raises no error, so
                    ' turning auto-start off twice is harmless.
                    runKey.DeleteValue(kn, False)
                End If
            End Using

        End Sub

#End Region

    End Class

End Namespace
