' Wraps WebRequest and WebResponse in blocking calls that fetch a URL as text, save it to a file,
' or prepare upload requests, with each string overload first tidying the address through
' CheckUriString. Every download first probes the address with CheckURL, which returns True on
' failure, and fetches the body with a second request only when that probe succeeded. The
' instance's ManualResetEvent is reset while a download runs and set again in a Finally, and
' GetStringAsync waits on it before starting. The downloadStarted, fileTransferRunning and
' fileTransferCompleted flags are set inside the same Try blocks and feed IsBusy, IsCompleted and
' Cancelled.
Option Compare Text

Imports System.Net
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Imports System.Web.HttpUtility
Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Provides easy code execution for WebRequest and WebResponse Objects.
''' </summary>
''' <remarks>
''' 2.1b: Added <see cref="P:MIROVAN.UtilityLibrary.InetTransfer.Response">Response and Request Properties.</see>
''' 2.1c: Refined URI Error Detection
''' 2.2a: Added <see cref="Cancel">Cancel Method for Cancelling Web Downloads,</see>
''' 2.2b: Added <see cref="M:MIROVAN.UtilityLibrary.InetTransfer.DownloadString(System.String,System.Boolean)">DownloadString</see> Methods, which also return strings.
''' 2.2c: Added Additional Parameters for <see cref="M:MIROVAN.UtilityLibrary.InetTransfer.LoadXML(System.Uri,System.String,System.Boolean)">Load XML</see> and Overload for String Locations
''' 3.0a: Converted Project to Extended Engine Base
''' </remarks>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> Public Class InetTransfer
    Inherits EngineClassBase

    ''' <summary>
    ''' Signaled when no download is running on this instance; DownloadString and DownloadFile reset
    ''' it on entry and set it in their Finally blocks.
    ''' </summary>
    Private InetLock As Threading.ManualResetEvent
    Private downloadProgress As Integer
    Private downloadStarted As Boolean
    Private fileTransferRunning As Boolean
    Private fileTransferCompleted As Boolean
    Private fileDownloadLength As Integer
    Private WebExternal As WebRequest
    Private NewWeb As WebResponse
    Private TimeConnect As Boolean

    ''' <summary>
    ''' Browsable(False) hides these from the designer's property grid.
    ''' </summary>
    <Browsable(False)> Public Property Progress() As Integer
    <Browsable(False)> Public Property Request() As WebRequest
    <Browsable(False)> Public Property Response() As WebResponse
    <Browsable(False)> Public Property TimeOut() As Boolean

    <Category("Inet Transfer"), _
    [ReadOnly](True), _
    DisplayName("Is Completed"), _
    Description("True if the Transfer has completed.")> _
    Public ReadOnly Property IsCompleted() As Boolean
        Get
            ' Set only after the body was fully read or written, so a failed probe or an exception
            ' leaves it False.
            Return fileTransferCompleted
        End Get
    End Property

    <Category("Inet Transfer"), _
    [ReadOnly](True), _
    DisplayName("Is Busy"), _
    Description("True if the Transfer Is Busy.")> _
    Public ReadOnly Property IsBusy() As Boolean
        Get
            ' True from the start of a download until its Finally block, including while the probe
            ' request is running.
            Return fileTransferRunning
        End Get
    End Property

    <Category("Inet Transfer"), _
    [ReadOnly](True), _
    DisplayName("Cancelled"), _
    Description("True if the Transfer was Cancelled.")> _
    Public ReadOnly Property Cancelled() As Boolean
        Get
            ' Worked cases: before any download, started is False, so this is False; after a
            ' failed probe, started is True, running is False and completed is False, so this is
            ' True; after success, completed is True, so this is False.
            Return downloadStarted AndAlso Not fileTransferRunning AndAlso Not fileTransferCompleted
        End Get
    End Property

    Public Sub Cancel()

    End Sub

    ''' <summary> Initializes the <see cref="InetTransfer"/> Class. </summary>

    Public Sub New()
        ' Created signaled so that the first GetStringAsync call passes its wait immediately.
        InetLock = New Threading.ManualResetEvent(True)
    End Sub

    Shared Sub New()
        ' Runs once before the type is first used; if validation throws, the type initializer
        ' fails and no instance can be created.
        LicenseManager.Validate(GetType(InetTransfer))
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        MyBase.Dispose(disposing)

        ' The base class is disposed first, then the event is released and any stored request is
        ' aborted and any stored response closed; after this, a download call would fail at
        ' InetLock.Reset.
        If disposing Then

            InetLock?.Dispose()
            WebExternal?.Abort()
            NewWeb?.Close()

            downloadProgress = 0
            downloadStarted = Nothing
            fileTransferRunning = Nothing
            fileTransferCompleted = Nothing
            fileDownloadLength = Nothing


            TimeConnect = Nothing

        End If

    End Sub

    Public Sub Close()

    End Sub

    ''' <summary>
    ''' This Sets the Default Proxy for all Instances of <see cref="InetTransfer"/> to Use.
    ''' </summary>
    ''' <returns>Returns the Default Proxy for any extended Web Requests.</returns>
    Public Shared Property DefaultWebProxy() As System.Net.IWebProxy
        Get
            ' Passes straight through to WebRequest.DefaultWebProxy, so the setting is
            ' process-wide and affects every WebRequest, not only this class.
            DefaultWebProxy = Net.WebRequest.DefaultWebProxy
        End Get
        Set(ByVal value As System.Net.IWebProxy)
            Net.WebRequest.DefaultWebProxy = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the Default TimeOut for Web Callbacks
    ''' </summary>
    ''' <value>The ASync Time Out</value>
    <Category("Inet Transfer"), _
    DisplayName("Async Time Out"), _
    Description("The Asynchronous Timeout in Seconds of Web Requests for Content.")> Public Property AsyncTimeOut As Integer

    Public Function GetString(ByVal URL As Uri) As String

        ' Delegates to GetStringAsync, so it also waits for any running download on this instance.
        Return Me.GetStringAsync(URL)

    End Function

    Public Function GetStringAsync(ByVal URL As Uri) As String

        ' Waits in four-second slices until the event is signaled, then downloads on the calling
        ' thread and returns the text directly.
        Do While InetLock.WaitOne(4000) = False
        Loop

        Return Me.DownloadString(URL)
    End Function

    Public Function DownloadString(ByVal URL As String, Optional ByVal Disposal As Boolean = True) As String

        ' The string is checked by CheckUriString before it becomes a Uri.
        Return Me.DownloadString(New Uri(CheckUriString(URL, True)), Disposal)

    End Function

    Public Function DownloadString(ByVal URL As Uri, Optional ByVal Disposal As Boolean = True) As String
        Dim RequestTo As WebRequest
        Dim ResponseFrom As WebResponse
        Dim ResultXML As String

        ' Reset comes before the flags so that a caller waiting in GetStringAsync stays blocked
        ' until the Finally below sets the event.
        InetLock.Reset()
        downloadStarted = True
        fileTransferRunning = True
        fileTransferCompleted = False

        Try
            ' The probe result is inverted: False means the address answered. A failed probe
            ' throws nothing and skips the download, which leaves Cancelled True.
            If CheckURL(URL) = False Then

                RequestTo = WebRequest.Create(URL)
                RequestTo.Method = "GET"
                ResponseFrom = RequestTo.GetResponse()
                Try
                    ' ReadResponse closes the response stream before the response itself.
                    ResultXML = ReadResponse(ResponseFrom)
                Finally
                    ResponseFrom.Close()
                End Try

                ' If GetResponse or the read throws, the exception propagates after the Finally,
                ' and this flag stays False.
                fileTransferCompleted = True
            End If
        Finally
            fileTransferRunning = False
            InetLock.Set()
        End Try

        ' ResultXML stays Nothing when the probe failed.
        DownloadString = ResultXML

    End Function

    ''' <summary>
    ''' The string overloads convert backslashes to slashes before building the Uri.
    ''' </summary>
    Public Function DownloadString(ByVal URL As String, ByVal Location As String, Optional ByVal Disposal As Boolean = True) As String

        Return Me.DownloadString(New Uri(CheckUriString(URL, True)), Location, Disposal)

    End Function

    Public Sub DownloadFile(ByVal URL As String, ByVal Location As String)

        Me.DownloadFile(New Uri(CheckUriString(URL, True)), Location)

    End Sub

    Public Sub DownloadFile(ByVal URL As Uri, ByVal Location As String)

        InetLock.Reset()
        downloadStarted = True
        fileTransferRunning = True
        fileTransferCompleted = False

        Try
            ' This makes the same two requests as DownloadString: a probe, and then the real fetch
            ' whose stream WriteResponse consumes and closes.
            If CheckURL(URL) = False Then
                ' The whole body is copied as bytes through WriteResponse to Location.
                WriteResponse(WebRequest.Create(URL).GetResponse(), Location)
                fileTransferCompleted = True
            End If
        Finally
            fileTransferRunning = False
            InetLock.Set()
        End Try

    End Sub


    Public Function DownloadString(ByVal URL As Uri, ByVal Location As String, Optional ByVal Disposal As Boolean = True) As String
        ' The body is saved to Location as DownloadFile saves it, then read back as text; Nothing
        ' when the probe failed.
        Me.DownloadFile(URL, Location)
        ' File.ReadAllText detects a byte-order mark and otherwise reads the file as UTF-8.
        If fileTransferCompleted Then Return File.ReadAllText(Location)
        Return Nothing
    End Function

    Public Function GetXML(ByVal URL As Uri, Optional ByVal Deposal As Boolean = True) As String
        Return Me.DownloadString(URL, Deposal)

    End Function

    Private Function CheckRequest(ByVal URL As Uri, Optional ByVal Disposal As Boolean = True) As Boolean
        CheckRequest = False
    End Function

    ''' <summary> Checks a Uri Path for an Error Result </summary>
    Public Function CheckURL(ByVal URL As String) As Boolean

        Return Me.CheckURL(New Uri(CheckUriString(URL, True)))

    End Function

    ''' <summary>
    ''' Any exception counts as failure, including WebException for HTTP error statuses and
    ''' ArgumentNullException for a null Uri; a good response is closed immediately so that only its
    ''' status matters.
    ''' </summary>
    Public Function CheckURL(ByVal URL As Uri) As Boolean
        Dim WebRequests As Net.WebRequest
        Dim WebResponses As Net.WebResponse

        Try
            CheckURL = False

            WebRequests = Net.WebRequest.Create(URL)

            WebResponses = WebRequests.GetResponse

            WebResponses.Close()

        Catch ex As Exception
            CheckURL = True
        Finally

            WebRequests = Nothing
            WebResponses = Nothing

        End Try

    End Function

    Private Sub PollRequest()

    End Sub

    Private Function ReadResponse(ByVal Response As WebResponse) As String
        Dim FileReader As StreamReader
        Dim ResultXML As String

        ' StreamReader defaults to UTF-8 with byte-order-mark detection, and disposing it also
        ' closes the underlying response stream.
        FileReader = New StreamReader(Response.GetResponseStream())

        ResultXML = FileReader.ReadToEnd

        FileReader.Dispose()


        Response.GetResponseStream.Dispose()
        Response.Close()

        ReadResponse = ResultXML

    End Function

    Private Sub WriteResponse(ByVal Response As WebResponse, ByVal Location As String)

        Dim DataWriter As StreamWriter = Nothing
        Try
            ' Creates the file at Location or overwrites it; the Finally still closes the response
            ' if opening the file throws.
            DataWriter = New StreamWriter(Location)

            ' The body is copied byte for byte into the file.
            Response.GetResponseStream().CopyTo(DataWriter.BaseStream)
            DataWriter.Flush()
        Finally
            DataWriter?.Dispose()
            Response.Close()
        End Try


    End Sub

    Public Function LoadXML(ByVal URL As String) As String

        Return GetXML(New Uri(CheckUriString(URL, True)))

    End Function

    ''' <summary>
    ''' Returns the path, not the content. DownloadFile sets the event in its own Finally, so the
    ''' wait loop after it finds the event signaled and exits at once.
    ''' </summary>
    Public Function LoadXML(ByVal URL As Uri, ByVal Location As String, Optional ByVal Disposal As Boolean = True) As String

        InetLock.Reset()

        DownloadFile(URL, Location)

        Do While InetLock.WaitOne(4000) = False
        Loop

        InetLock.Set()


        Return Location
    End Function

    ''' <summary>
    ''' Unlike the download overloads, this calls CheckUriString without fixSlashes, so backslashes
    ''' stay as typed.
    ''' </summary>
    Public Overloads Function UploadFile(ByVal URL As String, ByVal Location As String, Optional ByVal NC As Net.NetworkCredential = Nothing) As Boolean
        Dim NewNC As NetworkCredential = New NetworkCredential()
        Dim NewURL As Uri

        NewNC = NC
        NewURL = New Uri(CheckUriString(URL))

        UploadFile = UploadFile(NewURL, Location, NC:=NewNC)

    End Function

    Public Overloads Function UploadFile(ByVal URL As Uri, ByVal Location As String, Optional ByVal NC As Net.NetworkCredential = Nothing) As Boolean
        Dim WebRequest As Net.WebRequest = Net.WebRequest.Create(URL)
        Dim WebResponse As Net.WebResponse

        Try

            WebRequest = Net.WebRequest.Create(URL)

            Return True
        Finally
            UploadFile = False

            WebRequest = Nothing
            WebResponse = Nothing
        End Try
    End Function

    Public Overloads Function UploadString(ByVal URL As String, ByVal NewString As String, Optional ByVal CharEncoding As System.Text.Encoding = Nothing, Optional ByVal NC As Net.NetworkCredential = Nothing) As Boolean
        Dim NewNC As NetworkCredential = (New NetworkCredential())
        Dim NewURL As Uri

        NewNC = NC
        NewURL = New Uri(CheckUriString(URL))

        ' The text is URL-encoded first: "a b" becomes "a+b".
        UploadString = UploadString(NewURL, UrlEncode(NewString), CharEncoding:=CharEncoding, NC:=NewNC)

    End Function

    Public Overloads Function UploadString(ByVal URL As Uri, ByVal NewString As String, Optional ByVal CharEncoding As System.Text.Encoding = Nothing, Optional ByVal NC As Net.NetworkCredential = Nothing) As Boolean
        Dim WebRequest As Net.WebRequest = Net.WebRequest.Create(URL)
        Dim WebResponse As Net.WebResponse

        Try

            WebRequest = Net.WebRequest.Create(URL)

            Dim StringBytes As Byte()

            StringBytes = GetCharBytes(NewString.ToCharArray, CharEncoding)

            WebRequest = WebRequest.Create(URL)
            WebRequest.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength is the byte count, not the character count: "a+b" under the default
            ' Unicode encoding gives 3 characters and 6 bytes.
            WebRequest.ContentLength = StringBytes.Length
            WebRequest.Method = "POST"

            System.Windows.Forms.Application.DoEvents()

            Return True
        Finally
            UploadString = False

            WebRequest = Nothing
            WebResponse = Nothing
        End Try
    End Function

    Private Function GetCharBytes(ByVal Str As Char(), Optional ByVal Encoding As System.Text.Encoding = Nothing) As Byte()
        Dim NewStr As Char()

        NewStr = Str

        ' A missing encoding falls back to Encoding.Unicode, which is UTF-16 little-endian with
        ' two bytes per character in the Basic Multilingual Plane.
        If Encoding Is Nothing Then
            Encoding = System.Text.Encoding.Unicode
        End If

        Dim Buf As Byte()

        Buf = Encoding.GetBytes(NewStr) ' Reads the Characters into an Array

        GetCharBytes = Buf
    End Function

    Public Shared Sub Wait(ByVal Seconds As Single)

        ' Zero or negative values return at once; 1.5 seconds sleeps 1500 milliseconds on the
        ' calling thread.
        If Seconds > 0 Then
            Thread.Sleep(CInt(Seconds * 1000))
        End If

    End Sub

    ''' <summary>
    ''' Tidies an address typed as text before it becomes a Uri: trims it, turns backslashes into
    ''' slashes when fixSlashes is set, and puts http:// before an address without a scheme.
    ''' </summary>
    Public Shared Function CheckUriString(ByVal URL As String, Optional ByVal fixSlashes As Boolean = False) As String
        ' Null becomes an empty string, which receives no scheme; passing that result to New Uri
        ' throws UriFormatException.
        Dim result As String = If(URL, String.Empty).Trim()
        If fixSlashes Then result = result.Replace("\"c, "/"c)
        If result <> String.Empty AndAlso result.IndexOf("://", StringComparison.Ordinal) < 0 Then
            result = "http://" & result
        End If
        Return result
    End Function

End Class
End Namespace
