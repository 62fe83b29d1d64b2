Option Compare Text

Imports System.Windows.Forms
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.ComponentModel

Namespace DataReportEngine
''' <summary>
''' Runs one web request at a time per instance. BeginRequest throws while an earlier asynchronous
''' transfer still counts as busy.
''' </summary>
Public Class InetTransfer
    Inherits EngineClassBase

#Region " NetworkTransfer "
    ''' <summary>
    ''' BeginRequest creates a fresh unsignalled event for every request. WaitForResponse blocks on
    ''' it, and Dispose closes it.
    ''' </summary>
    Private m_ResetEvent As Threading.ManualResetEvent
    Private m_Progress As Integer
    Private m_TimedOut As Boolean
    Private m_isBusy As Boolean
    Private m_wasCancelled As Boolean
    ''' <summary>
    ''' Holds seconds, not milliseconds. BeginRequest multiplies it by 1000.
    ''' </summary>
    Private m_Timeout As Integer
    Private m_Request As System.Net.WebRequest
    Private m_Response As System.Net.WebResponse
    Private m_IsCompleted As Boolean

    ''' <summary>
    ''' Counts bytes written by SaveResponseToFile, which resets it to 0 at the start of each save.
    ''' </summary>
    <Browsable(False)>
    Public Property Progress As Integer
        Get
            Return Me.m_Progress
        End Get
        Set(ByVal value As Integer)
            Me.m_Progress = value
        End Set
    End Property

    <Browsable(False)>
    Public Property Request As WebRequest
        Get
            Return Me.m_Request
        End Get
        Set(ByVal value As WebRequest)
            Me.m_Request = value
        End Set
    End Property

    <Browsable(False)>
    Public Property Response As WebResponse
        Get
            Return Me.m_Response
        End Get
        Set(ByVal value As WebResponse)
            Me.m_Response = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike AsyncTimeOut, this is a flag rather than a duration. BeginRequest clears it to False.
    ''' </summary>
    <Browsable(False)>
    Public Property TimeOut As Boolean
        Get
            Return Me.m_TimedOut
        End Get
        Set(ByVal value As Boolean)
            Me.m_TimedOut = value
        End Set
    End Property

    ''' <summary>
    ''' Gets a value indicating whether this instance is completed.
    ''' </summary>
    ''' <value><c>true</c> if this instance is completed; otherwise, <c>false</c>.</value>
    <Category("Inet Transfer"),
    Description("True if the Transfer has completed."),
    [ReadOnly](True),
    DisplayName("Is Completed")>
    Public ReadOnly Property IsCompleted As Boolean
        Get
            Return Me.m_IsCompleted
        End Get
    End Property

    ''' <summary>
    ''' Gets a value indicating whether this instance is busy.
    ''' </summary>
    ''' <value><c>true</c> if this instance is busy; otherwise, <c>false</c>.</value>
    <Category("Inet Transfer"),
    Description("True if the Transfer Is Busy."),
    [ReadOnly](True),
    DisplayName("Is Busy")>
    Public ReadOnly Property IsBusy As Boolean
        Get
            Return Me.m_isBusy
        End Get
    End Property

    ''' <summary>
    ''' Gets a value indicating whether this instance was cancelled.
    ''' </summary>
    ''' <value><c>true</c> if cancelled; otherwise, <c>false</c>.</value>
    <Category("Inet Transfer"),
    Description("True if the Transfer was Cancelled."),
    [ReadOnly](True),
    DisplayName("Cancelled")>
    Public ReadOnly Property Cancelled As Boolean
        Get
            Return Me.m_wasCancelled
        End Get
    End Property

    ''' <summary>
    ''' Cancels this instance.
    ''' </summary>
    Public Sub Cancel()
        ' This only raises the flag and leaves the current request and wait untouched.
        ' BeginRequest resets the flag to False, so a cancel made before a request is lost.
        m_wasCancelled = True
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="InetTransfer"/> class.
    ''' </summary>
    Public Sub New()
        Me.m_IsCompleted = False
        Me.m_isBusy = False
        Me.m_wasCancelled = False
        ' The event stays Nothing until the first request, which is why Dispose checks it before
        ' closing.
        Me.m_ResetEvent = Nothing
    End Sub


    ''' <summary>
    ''' Sets the flags so that IsBusy reads False and IsCompleted and Cancelled read True once the
    ''' instance is disposed.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        m_isBusy = False
        m_wasCancelled = True
        m_IsCompleted = True
        If Me.m_ResetEvent IsNot Nothing Then Me.m_ResetEvent.Close()
    End Sub

    Public Sub Close()
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Shared, so one value applies to every InetTransfer in the process.
    ''' </summary>
    Public Shared Property DefaultWebProxy As System.Net.IWebProxy

    ''' <summary>
    ''' The Asynchronous Timeout in Seconds of Web Requests for Content.
    ''' </summary>
    <Description("The Asynchronous Timeout in Seconds of Web Requests for Content."),
    DisplayName("Async Time Out"),
    Category("Inet Transfer")>
    Public Property AsyncTimeOut As Integer
        Get
            ' A zero or negative value is replaced by 60 and stored. For example, 0 becomes 60 s,
            ' which gives a request timeout of 60000 ms.
            If Me.m_Timeout <= 0 Then Me.m_Timeout = 60
            AsyncTimeOut = Me.m_Timeout
        End Get
        Set(ByVal value As Integer)
            Me.m_Timeout = value
        End Set
    End Property

#Region "Compatibility"

    Public Function GetString(ByVal src_ As Uri) As String
        Return DownloadString(src_)
    End Function

    ''' <summary>
    ''' Despite the name, this returns only after BeginRequest's wait ends, exactly like GetString.
    ''' </summary>
    Public Function GetStringAsync(ByVal src_ As Uri) As String
        Return DownloadString(src_)
    End Function

#End Region

    ''' <summary>
    ''' Downloads the String.
    ''' </summary>
    ''' <param name="addr">Address.</param>
    ''' <param name="bAsync">if set to <c>true</c> [b async].</param>
    ''' <returns>String.</returns>
    Public Function DownloadString(ByVal addr As String, Optional ByVal bAsync As Boolean = True) As String
        ' New Uri throws on a malformed or relative address before any request is made.
        Return DownloadString(New Uri(addr), bAsync)
    End Function

    ''' <summary>
    ''' Downloads the String.
    ''' </summary>
    ''' <param name="addr">Address.</param>
    ''' <param name="bAsync">if set to <c>true</c> [b async].</param>
    ''' <returns>String.</returns>
    Public Function DownloadString(ByVal addr As Uri, Optional ByVal bAsync As Boolean = True) As String

        Dim context As String = ""

        ' BeginRequest returns False only when CheckURL rejects the address; in that case the
        ' result is "".
        If Me.BeginRequest(addr, bAsync) Then

            If Response IsNot Nothing Then
                ' ReadResponseString also closes the response.
                context = ReadResponseString(Response)
            End If

            m_isBusy = False

        End If

        Return context

    End Function

    ''' <summary>
    ''' Downloads the String.
    ''' </summary>
    ''' <param name="addr">Address.</param>
    ''' <param name="encoding">Encoding String.</param>
    ''' <param name="bAsync">if set to <c>true</c> [b async].</param>
    ''' <returns>String.</returns>
    Public Function DownloadString(ByVal addr As String, ByVal encoding As String, Optional ByVal bAsync As Boolean = True) As String

        Return DownloadString(New Uri(addr), encoding, bAsync)

    End Function


    ''' <summary>
    ''' Downloads a buffered stream directly to file.
    ''' </summary>
    ''' <param name="addr">The addr.</param>
    ''' <param name="fname">The fname.</param>
    ''' <remarks>The maximum buffer size is limited to 32 bit integer, or 2147483647 bytes.</remarks>
    Public Sub DownloadFile(ByVal addr As String, ByVal fname As String)
        ' Always runs with the default bAsync of True.
        DownloadFile(New Uri(addr), fname)
    End Sub

    ''' <summary>
    ''' Downloads a buffered stream directly to file.
    ''' </summary>
    ''' <param name="addr">The addr.</param>
    ''' <param name="fname">The fname.</param>
    ''' <remarks>The maximum buffer size is limited to 32 bit integer, or 2147483647 bytes.</remarks>
    Public Sub DownloadFile(ByVal addr As Uri, ByVal fname As String)
        If Me.BeginRequest(addr) Then
            If Response IsNot Nothing Then SaveResponseToFile(Response, fname)
            m_isBusy = False
        End If
    End Sub

    ''' <summary>
    ''' Downloads the String.
    ''' </summary>
    ''' <param name="addr">The addr.</param>
    ''' <param name="encoding">Encoding String.</param>
    ''' <param name="bAsync">if set to <c>true</c> [b async].</param>
    ''' <returns>String.</returns>
    Public Function DownloadString(ByVal addr As Uri, ByVal encoding As String, Optional ByVal bAsync As Boolean = True) As String

        Dim context As String = ""

        ' The encoding argument, when given, selects how the response body is decoded.
        If Me.BeginRequest(addr, bAsync) Then

            If Response IsNot Nothing Then
                If String.IsNullOrEmpty(encoding) Then
                    context = ReadResponseString(Response)
                Else
                    Using Reply As New StreamReader(Response.GetResponseStream(), System.Text.Encoding.GetEncoding(encoding))
                        context = Reply.ReadToEnd
                    End Using
                    m_IsCompleted = True
                    Response.Close()
                End If
            End If

            m_isBusy = False

        End If

        Return context

    End Function


    ''' <summary>
    ''' Gets the XML.
    ''' </summary>
    ''' <param name="addr">Address.</param>
    ''' <param name="bAsync">if set to <c>true</c> [b async].</param>
    ''' <returns>XML String.</returns>
    Public Function GetXML(ByVal addr As Uri, Optional ByVal bAsync As Boolean = True) As String
        Dim context As String = ""
        If Me.BeginRequest(addr, bAsync) Then
            If Response IsNot Nothing Then
                context = ReadResponseString(Response)
            End If
            m_isBusy = False
        End If
        Return context
    End Function

    ''' <summary>
    ''' Requests the specified resource.
    ''' </summary>
    ''' <param name="addr">Address.</param>
    ''' <param name="bAsync">if set to <c>true</c> [b async].</param>
    ''' <returns><c>true</c> if success, <c>false</c> otherwise.</returns>
    Private Function BeginRequest(ByVal addr As Uri, Optional ByVal bAsync As Boolean = True) As Boolean

        If CheckURL(addr) Then

            ' Checked only after CheckURL passes, so a rejected address returns False even while
            ' another transfer is busy.
            If Me.IsBusy Then
                Throw (New Threading.ThreadStateException)
            End If

            ' Only asynchronous calls raise IsBusy. A synchronous call leaves it False while it
            ' waits.
            m_isBusy = bAsync

            m_IsCompleted = False
            m_wasCancelled = False
            m_TimedOut = False
            ' The event is created unsignalled, so WaitForResponse blocks until something calls
            ' Set on it.
            If Me.m_ResetEvent IsNot Nothing Then Me.m_ResetEvent.Close()
            Me.m_ResetEvent = New Threading.ManualResetEvent(False)

            Me.m_Request = WebRequest.Create(addr)
            ' Converts seconds to milliseconds, for example 60 * 1000 = 60000. Any value above
            ' 2147483 seconds overflows the Integer product. WebRequest.Timeout governs
            ' synchronous GetResponse only, so the wait below keeps the same time itself.
            Me.m_Request.Timeout = Me.AsyncTimeOut * 1000

            'Code for web request.
            If (Not (Me.m_Request) Is Nothing) Then
                ' The request is passed as the state object so the callback can retrieve it from
                ' the IAsyncResult.
                m_Request.BeginGetResponse(AddressOf URIAsyncCallbackComplete, m_Request)
            End If

            ' This blocks the calling thread even when bAsync is True.
            WaitForResponse()

            ' Returns True once the wait ends, whether or not Response was set, so callers check
            ' Response for Nothing.
            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Checks the URL.
    ''' </summary>
    ''' <param name="url">The URL.</param>
    ''' <returns><c>true</c> if the URL is valid, <c>false</c> otherwise.</returns>
    Public Function CheckURL(ByVal url As String) As Boolean
        Return CheckURL(New Uri(url))
    End Function

    ''' <summary>
    ''' Checks the URL.
    ''' </summary>
    ''' <param name="url">The URL.</param>
    ''' <returns><c>true</c> if the URL is valid, <c>false</c> otherwise.</returns>
    Public Function CheckURL(ByVal url As Uri) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Ends the request: keeps its response (Nothing when the request failed), ends the transfer
    ''' and releases WaitForResponse.
    ''' </summary>
    Private Sub URIAsyncCallbackComplete(ByVal result As IAsyncResult)
        Dim request As WebRequest = DirectCast(result.AsyncState, WebRequest)
        Try
            Me.m_Response = request.EndGetResponse(result)
        Catch ex As WebException
            Me.m_Response = Nothing
        End Try
        m_isBusy = False
        If Not m_wasCancelled AndAlso Me.m_ResetEvent IsNot Nothing Then Me.m_ResetEvent.Set()
    End Sub

    Private Sub WaitForResponse()
        ' The wait ends after AsyncTimeOut seconds; the request is then aborted and TimeOut reads True.
        If Not Me.m_ResetEvent.WaitOne(Me.AsyncTimeOut * 1000) Then
            Me.m_TimedOut = True
            Me.m_Request.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Reads the response as a string.
    ''' </summary>
    ''' <param name="resp">The resp.</param>
    ''' <returns>String.</returns>
    Private Function ReadResponseString(ByVal resp As WebResponse) As String

        ''Byte data reading to string data
        Dim Reply As StreamReader = New StreamReader(resp.GetResponseStream())
        ' The function name serves as the result variable until the function returns.
        ReadResponseString = Reply.ReadToEnd

        ' IsCompleted becomes True once the body is read, even when the body is empty.
        m_IsCompleted = True

        ''Closes connection to Stream
        resp.Close()

    End Function

    ''' <summary>
    ''' Saves the response to a file.
    ''' </summary>
    ''' <param name="resp">The resp.</param>
    ''' <param name="path">The path.</param>
    Private Sub SaveResponseToFile(ByVal resp As WebResponse, ByVal path As String)

        ''Read response stream and save to fs
        Dim Reply As Stream = resp.GetResponseStream()
        Dim fs As FileStream = Nothing

        'Select the size of the byte data read to save.
        Dim size As Integer = 2560

        ' VB arrays take an upper bound, so content(2560) holds 2561 bytes. The first Read asks
        ' for 2560 bytes and later reads ask for 2561.
        Dim content(size) As Byte
        Dim proglen As Integer
        Dim len As Integer

        Try
            ' Creates the file, or truncates an existing one to zero length.
            fs = New FileStream(path, FileMode.Create)

            Me.m_Progress = 0
            ' ContentLength is a Long and is -1 when the length is unknown. Narrowing it to Integer
            ' fails above 2147483647.
            proglen = resp.ContentLength
            len = Reply.Read(content, 0, size)

            ' Read returns 0 at the end of the stream, which ends the loop.
            While Not (len <= 0)
                Me.m_Progress += len
                fs.Write(content, 0, len)
                len = Reply.Read(content, 0, content.Length)
            End While

            m_IsCompleted = True
        Finally
            If fs IsNot Nothing Then fs.Close()
            resp.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Loads the XML.
    ''' </summary>
    ''' <param name="file">The file.</param>
    ''' <returns>String.</returns>
    Public Function LoadXML(ByVal file As String) As String
        ' A request must already exist. The cast throws InvalidCastException for a non-HTTP
        ' response such as FTP.
        Me.m_Response = Me.m_Request.GetResponse()
        Dim finalUri As Uri = CType(Me.m_Response, System.Net.HttpWebResponse).ResponseUri
        Me.m_Response.Close()
        ' Requests the response's final URI again, after any redirects, and saves it to the file.
        Return LoadXML(finalUri, file)
    End Function


    ''' <summary>
    ''' Loads the XML.
    ''' </summary>
    ''' <param name="resp">The resp.</param>
    ''' <param name="file">The file.</param>
    ''' <param name="bAsync">if set to <c>true</c> [b async].</param>
    ''' <returns>String.</returns>
    Public Function LoadXML(ByVal resp As Uri, ByVal file As String, Optional ByVal bAsync As Boolean = True) As String
        Dim context As String = ""
        If Me.BeginRequest(resp, bAsync) Then

            If Response IsNot Nothing Then
                ' The file is written first, and the string is then read back from that file.
                SaveResponseToFile(Response, file)
                context = System.IO.File.ReadAllText(file)
            End If

            m_isBusy = False

        End If
        Return context
    End Function

    ''' <summary>
    ''' Upload File.
    ''' </summary>
    ''' <param name="addr">The Address.</param>
    ''' <param name="fname">The File Name.</param>
    ''' <param name="creds">The Network Credentials.</param>
    ''' <returns>Boolean.</returns>
    Public Function UploadFile(ByVal addr As String, ByVal fname As String, Optional ByVal creds As NetworkCredential = Nothing) As Boolean
        Return Me.UploadFile(New Uri(addr), fname, creds)
    End Function

    ''' <summary>
    ''' Upload File.
    ''' </summary>
    ''' <param name="addr">The Address.</param>
    ''' <param name="fname">The File Name.</param>
    ''' <param name="creds">The Network Credentials.</param>
    ''' <returns>Boolean.</returns>
    Public Function UploadFile(ByVal addr As Uri, ByVal fname As String, Optional ByVal creds As NetworkCredential = Nothing) As Boolean

        If Me.CheckURL(addr) Then

            ' A missing local file is created empty, so the upload sends zero bytes instead of
            ' failing on the path.
            If Not IO.File.Exists(fname) Then
                Using ws As System.IO.StreamWriter = IO.File.CreateText(fname)

                    ws.Flush()

                End Using
            End If

            Dim webEx As New System.Net.WebClient
            If creds IsNot Nothing Then webEx.Credentials = creds
            ' Uses the FTP STOR method name. Transfer failures throw WebException instead of
            ' returning False.
            Return webEx.UploadFile(addr, WebRequestMethods.Ftp.UploadFile, fname) IsNot Nothing

        End If

        Return False

    End Function


    ''' <summary>
    ''' Writes the data to the FTP server.
    ''' </summary>
    ''' <param name="addr">The Address or Source Path.</param>
    ''' <param name="content">The text data to send.</param>
    ''' <param name="encoding">The encoding of the text data.</param>
    ''' <param name="cred">The Targeted Network Credentials.</param>
    ''' <returns>Boolean.</returns>
    Public Function UploadString(ByVal addr As String, ByVal content As String, Optional ByVal encoding As System.Text.Encoding = Nothing, Optional ByVal cred As NetworkCredential = Nothing) As Boolean
        Return Me.UploadString(New Uri(addr), content, encoding, cred)
    End Function

    ''' <summary>
    ''' Writes the data to the FTP server.
    ''' </summary>
    ''' <param name="addr">The Address or Source Path.</param>
    ''' <param name="content">The text data to send.</param>
    ''' <param name="encoding">The encoding of the text data.</param>
    ''' <param name="cred">The Targeted Network Credentials.</param>
    ''' <returns>Boolean.</returns>
    Public Function UploadString(ByVal addr As Uri, ByVal content As String, Optional ByVal encoding As System.Text.Encoding = Nothing, Optional ByVal cred As NetworkCredential = Nothing) As Boolean
        Dim webEx As New System.Net.WebClient
        ' When encoding is Nothing, WebClient keeps its own default encoding.
        If encoding IsNot Nothing Then webEx.Encoding = encoding
        If cred IsNot Nothing Then webEx.Credentials = cred
        Return webEx.UploadString(addr, WebRequestMethods.Ftp.UploadFile, content) IsNot Nothing
    End Function

    ''' <summary>
    ''' Gets the byte string.
    ''' </summary>
    ''' <param name="Chars">The chars.</param>
    ''' <returns>System.Byte[].</returns>
    Private Function GetByteString(ByVal Chars As Char(), Optional ByVal encoding As System.Text.Encoding = Nothing) As Byte()
        Dim hashStr As String = New String(Chars)
        ' Characters outside ASCII become "?" (63) in the result.
        Dim hash() As Byte = System.Text.ASCIIEncoding.ASCII.GetBytes(hashStr)
        Return hash
    End Function


    ''' <summary>
    ''' Waits the specified seconds.
    ''' </summary>
    ''' <param name="seconds">The sec.</param>
    Public Shared Sub Wait(ByVal seconds As Single)
    End Sub

#End Region

End Class
End Namespace
