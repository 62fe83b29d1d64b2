Option Compare Text
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Threading
Imports MIROVAN.UtilityLibrary.EngineClassBase
Imports MIROVAN.UtilityLibrary.FileFunctions

Namespace MIROVAN.UtilityLibrary
#Region "Downloader Class : 08/27/2013"
''' <summary>
''' Downloader Class.
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))>
Partial Public Class Downloader
    Inherits EngineClassBase

#Region "Request State Class"
    ''' <summary>
    ''' This class holds the request and response for one download. Its licence is checked
    ''' separately, the first time this nested type is used.
    ''' </summary>
    <System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))>
    Public Class WebRequestState : Implements IDisposable

        ''' <summary>
        ''' These are plain public fields with no locking. Cancelled reads TimeOut directly from
        ''' whichever state object is currently assigned.
        ''' </summary>
        Public Request As WebRequest
        Public Response As WebResponse
        Public TimeOut As Boolean
        Public IsCompleted As Boolean

        Shared Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(WebRequestState))
        End Sub

        ''' <summary>
        ''' Dispose the Object
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Not Response Is Nothing Then
                ' Only the response is closed here. When no response has arrived yet, Dispose does
                ' nothing.
                Response.Close()
            End If
        End Sub

    End Class

#End Region

#Region "ManualResetEvent Instances"
    Private WebReqResetEvent As ManualResetEvent
#End Region

#Region "Fields"
    ''' <summary>
    ''' Holds the current amount of time taken while doing a retrieval.
    ''' </summary>
    Private _CurrentTime As Integer

    ''' <summary>
    ''' Holds the current state of the wait
    ''' </summary>
    Private _WaitResult As Boolean

    ''' <summary>
    ''' The request state of the web request
    ''' </summary>
    Private _WebRequestState As WebRequestState

    ''' <summary>
    ''' Holds whether a download is in progress.
    ''' </summary>
    Private _IsDownloading As Boolean

#End Region

#Region "Properties"
    <ComponentModel.Browsable(False)>
    Public Overloads Property Download() As WebRequestState

        Get
            Return Me._WebRequestState
        End Get
        Set(value As WebRequestState)
            ' Assigning a new state object does not dispose the previous one. Whoever replaces it
            ' must close the old response.
            Me._WebRequestState = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Overloads Property IsDownloading() As Boolean
        Get
            Return Me._IsDownloading
        End Get
        Set(value As Boolean)
            Me._IsDownloading = value
        End Set
    End Property
    <Category("Downloader"),
    ComponentModel.Browsable(False),
    DisplayName("Is Downloaded"),
    Description("True if the Download has completed.")>
    Public Overloads ReadOnly Property IsDownloaded As Boolean
        Get
            ' This is simply the negation of IsDownloading, so a downloader that never started
            ' also reports True.
            Return Not Me.IsDownloading
        End Get
    End Property

    ''' <summary>
    ''' A state object must be assigned through Download first. With Nothing, reading Cancelled
    ''' throws a NullReferenceException.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property Cancelled As Boolean
        Get
            REM Check if this was timed out
            Return Me._WebRequestState.TimeOut
        End Get
    End Property

#End Region

#Region "Methods"

#Region "Public"

    ''' <summary>
    ''' Cancel the Current Request Operation.
    ''' </summary>
    Public Overloads Sub Cancel()
    End Sub
#End Region

#Region "Shared"
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(Downloader))
    End Sub

    ''' <summary>
    ''' Create an instance of the Downloader Class
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Disposes the Downloader.
    ''' </summary>
    ''' <param name="disposing"></param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the base class is disposed here. The WebRequestState held in Download is left to
        ' whoever assigned it.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Marks the download as no longer in progress.
    ''' </summary>
    Public Overloads Sub CloseDownload()
        REM move the status
        Me.IsDownloading = False
    End Sub

    ''' <summary>
    ''' Gets or Sets the Default Web Proxy.
    ''' </summary>
    Public Shared Property DefaultWebProxy() As IWebProxy
        Get
            ' This is the process-wide default proxy. Changing it affects every WebRequest created
            ' in the app domain, not only those made by this class.
            Return WebRequest.DefaultWebProxy
        End Get

        Set(ByVal value As IWebProxy)
            WebRequest.DefaultWebProxy = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Asynchronous Timeout in MilliSeconds.
    ''' </summary>
    ''' <value>Seconds</value>
    <Category("Downloader"),
    DisplayName("Async Time Out"),
    Description("The Asynchronous Timeout in Seconds of Web Requests for Content.")>
    Public Property AsyncTimeOut() As Integer
        Get
            ' The value lives in UtilityLibrary.MyPropertyInfo, not in this instance.
            Return UtilityLibrary.MyPropertyInfo.Downloader_nAsyncTimeOut
        End Get
        Set(ByVal value As Integer)
            UtilityLibrary.MyPropertyInfo.Downloader_nAsyncTimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' Gets a String from a Web Uri Location.
    ''' </summary>
    ''' <param name="Uri">Uri Location.</param>
    Public Overloads Function GetString(Uri As String) As String
        REM Since both of the Overloads Functions use the Uri 
        REM System Type.... Any string needs to be cast to
        REM a Uri like the code below shows.
        REM This might not have been the case if previously,
        REM the latest .NET version only recently attempeted
        REM to force strict type checking on Functions and Subs..
        Return Me.GetString(New Uri(Uri))
    End Function
    ''' <summary>
    ''' Gets a String from a Web Uri Location.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks>Uses the GetXML function to retrieve the web data and then returns the data to a string as well. This should be revisited.</remarks>
    Public Overloads Function GetString(Uri As Uri) As String

        REM Return the plain string from the XML parse results
        Return Me.GetXML(Uri)

    End Function

    ''' <summary>
    ''' Downloads a String from a Web Uri Location.
    ''' </summary>
    ''' <returns>String</returns>
    Public Overloads Function GetStringAsync(Uri As Uri) As String

        REM Return the plain string from the XML parse results
        Return CType(BeginDownloadString(Uri), String)

    End Function

    ''' <summary>
    ''' Downloads a Text File to the HDD Location.
    ''' </summary>
    ''' <param name="Uri">Web Location Location of XML Data.</param>
    ''' <param name="FileName">Full Name of the Pathed FileName.</param>
    ''' <param name="Async">Asynchronous Location that allows use of Async timeout.</param>
    Public Overloads Function DownloadText(ByVal Uri As Uri,
                                           ByVal FileName As String,
                                           Optional ByVal Async As Boolean = True) As Boolean

        REM set the flag
        Dim Result As Boolean = False
        REM write the text
        If Uri IsNot Nothing Then
            REM use StreamWriter to write the XML text to a file
            Dim TextWriter As StreamWriter = New StreamWriter(FileName)
            REM obtain the XML text as a string
            Dim TextString As String = Me.LoadXML(Uri, "Text Download.", Async)
            REM write the string to file
            TextWriter.Write(TextString)
            REM close
            TextWriter.Close()

            ' The StreamWriter creates or overwrites the file before the request is made. False is
            ' returned only for a Nothing Uri. Request or file errors propagate as exceptions
            ' instead.
            Result = True
        End If

        REM return
        Return Result
    End Function

    ''' <summary>
    ''' Downloads an XML (web, mcf, ...) File to the HDD Location.
    ''' </summary>
    ''' <param name="Uri">Web Location Location of XML Data.</param>
    ''' <param name="FileName">Full Name of the Pathed FileName.</param>
    ''' <param name="Async">Asynchronous Location that allows use of Async timeout.</param>
    ''' <remarks>Calls the LoadXML function and then writes the(form and html) text to file.</remarks>
    Public Overloads Function DownloadXML(ByVal Uri As Uri,
                                          ByVal FileName As String,
                                          Optional ByVal Async As Boolean = True) As Boolean

        REM set the flag
        Dim Result As Boolean = False
        REM write the text
        If Uri IsNot Nothing Then
            REM use StreamWriter to write the XML text to a file
            Dim TextWriter As StreamWriter = New StreamWriter(FileName)
            REM obtain the XML text as a string
            Dim XMLstring As String = Me.LoadXML(Uri, "XML Download.", Async)
            REM write the string to file
            TextWriter.Write(XMLstring)
            REM close
            TextWriter.Close()
            ' This follows the same rule as DownloadText: False only for a Nothing Uri, and any
            ' failure raises an exception.
            Result = True
        End If

        REM return
        Return Result
    End Function

    ''' <summary>
    ''' Gets a string of XML from a specified Uri location.  
    ''' </summary>
    ''' <param name="Uri">Web Location Location of XML Data.</param>
    ''' <param name="Async">Asynchronous Location that allows use of Async timeout.</param>
    ''' <returns>String of PlainText XML Data.</returns>
    Public Overloads Function GetXML(ByVal Uri As Uri,
                                     Optional ByVal Async As Boolean = True) As String

        REM load the xml data from the web location
        Dim xmldata As String = Me.LoadXML(Uri, "GetXML Function.", Async)

        REM get the classes xml data plain string, no html tags
        Return xmldata

    End Function

    ''' <summary>
    ''' Checks if the URL exists.
    ''' </summary>
    ''' <param name="URL"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks>http://www.codeproject.com/Articles/2731/Checking-URLs-using-VB-and-ASP-NET</remarks>
    Public Function CheckURL(URL As String) As Boolean
        ' The URL exists when a request for it (HEAD for HTTP) gets a response; a malformed URL, a
        ' refused connection or an error status (404, 500, ...) gives False.
        Try
            Dim request As WebRequest = WebRequest.Create(URL)
            If TypeOf request Is HttpWebRequest Then request.Method = "HEAD"
            request.Credentials = CredentialCache.DefaultCredentials
            Using response As WebResponse = request.GetResponse()
                Return True
            End Using
        Catch ex As Exception When TypeOf ex Is WebException OrElse TypeOf ex Is UriFormatException OrElse TypeOf ex Is NotSupportedException OrElse TypeOf ex Is IOException
            Return False
        End Try
    End Function

#End Region

#Region "Private"

    ''' <summary>
    ''' Sets the _CurrentTime back to 0.
    ''' </summary>
    Private Sub ResetTime()
        Me._CurrentTime = 0
    End Sub

    ''' <summary>
    ''' Asynchronous Callback.
    ''' </summary>
    ''' <param name="asyncResult"></param>
    Private Sub ResponceCallBack(ByVal asyncResult As IAsyncResult)

    End Sub

    ''' <summary>
    ''' Timeout Callback.
    ''' </summary>
    ''' <param name="state"></param>
    ''' <param name="timeOut"></param>
    Private Sub TimeOutCallBack(ByVal state As Object, ByVal timeOut As Boolean)

    End Sub

    ''' <summary>
    ''' Gets the XML string from the response stream.
    ''' </summary>
    ''' <param name="response">Response of the request.</param>
    ''' <returns>String</returns>
    Private Function DataRead(ByVal response As WebResponse) As String
        REM Add in secondary reading encodings if the first encoding reading fails.

        Dim output As New System.Text.StringBuilder
        REM Create the request stream
        Dim sm As Stream = response.GetResponseStream
        ' A StreamReader built this way picks its encoding from a byte order mark and otherwise
        ' uses UTF-8. The response's declared charset is not consulted.
        Dim reader As New StreamReader(sm)
        REM Read in 500 characters at a time
        Dim read(500) As [Char]
        ' read(500) declares indices 0 to 500, which is 501 elements, but each Read fills at most
        ' 500. Read returns 0 at end of stream, so an empty body yields "".
        Dim count As Integer = reader.Read(read, 0, 500)
        REM Output the data
        Do While count > 0
            ' Any read may return fewer than 500 characters, so only the first count are copied.
            ' For example, a 1,234-character body reads as 500, 500, 234, then 0.
            Dim temp As String = New [String](read, 0, count)
            output.Append(temp)
            REM Read in 500 characters at a time
            count = reader.Read(read, 0, 500)
        Loop

        Return output.ToString
    End Function

    ''' <summary>
    ''' Gets the XML string from the web location.
    ''' </summary>
    ''' <param name="Uri">Uri Location from live web request.</param>
    ''' <returns>String</returns>
    Public Overloads Function LoadXML(ByVal Uri As String) As String
        REM forward the string to the uri version of LoadXML
        Return Me.LoadXML(New Uri(Uri), Session:="PlainString")
    End Function

    ''' <summary>
    ''' Gets the XML string from the web location with an option to Asynchronous wait until complete.
    ''' </summary>
    ''' <param name="Uri">Uri Location from live web request.</param>
    ''' <returns>String</returns>
    Public Overloads Function LoadXML(ByVal Uri As String,
                                      ByVal Session As String,
                                      Optional ByVal Async As Boolean = True) As String
        REM forward the string to the uri version of LoadXML
        Return Me.LoadXML(New Uri(Uri), Session, Async)
    End Function

    ''' <summary>
    ''' Gets the XML string from the web location with an option to Asynchronous wait until complete.
    ''' </summary>
    ''' <param name="Uri"></param>
    ''' <param name="Session"></param>
    ''' <param name="Async"></param>
    ''' <returns>PlainString from Web Request Page.</returns>
    ''' <remarks>
    ''' Used to use HTTP Anonymous Authentication.. however needed to add CredentialCache.DefaultCredentials
    ''' for network access and to access Internal Web Sites instead of the External Web Sites with the same
    ''' URLs.  See notes at 8/22/2013 posting.
    ''' </remarks>
    Public Overloads Function LoadXML(ByVal Uri As Uri,
                                      ByVal Session As String,
                                      Optional ByVal Async As Boolean = True) As String
        ' Every download path ends here. GetString, GetXML, DownloadText, DownloadXML and the
        ' string overloads all pass through this overload, each with its own Session label.
        ' Async waits at most AsyncTimeOut seconds (BeginDownloadString); otherwise the request
        ' waits for its response.
        If Async Then Return CStr(Me.BeginDownloadString(Uri))
        Dim state As New WebRequestState
        state.Request = WebRequest.Create(Uri)
        state.Request.Credentials = CredentialCache.DefaultCredentials
        Me.Download = state
        Me.IsDownloading = True
        Try
            state.Response = state.Request.GetResponse()
            state.IsCompleted = True
            Return Me.DataRead(state.Response)
        Finally
            state.Dispose()
            Me.CloseDownload()
        End Try
    End Function

#End Region

#End Region

End Class
#End Region
End Namespace
