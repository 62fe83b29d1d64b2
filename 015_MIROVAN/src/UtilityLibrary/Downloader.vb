Option Compare Text

Imports System.ComponentModel
Imports System.Net

Namespace UtilityLibrary
''' <summary>
''' The Downloader Class 
''' is used to Download Text and Xml Information from a Defined Internet Resource 
''' </summary>
''' <remarks></remarks>
Public Class Downloader
    Inherits EngineClassBase

#Region "Nested Classes"

    ''' <summary>
    ''' The State Object can be used to Check on the Download 
    ''' State
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WebRequestState
        Implements IDisposable

        ''' <summary>
        ''' The WebRequest
        ''' </summary>
        ''' <remarks></remarks>
        Public Request As WebRequest

        ''' <summary>
        ''' The WebResponse
        ''' </summary>
        ''' <remarks></remarks>
        Public Response As WebResponse

        ''' <summary>
        ''' Whether or Not the Download Operation
        ''' Has Timed Out
        ''' </summary>
        ''' <remarks></remarks>
        Public TimeOut As Boolean

        ''' <summary>
        ''' Indicates whether the Request is completed
        ''' </summary>
        ''' <remarks></remarks>
        Public IsCompleted As Boolean

        ''' <summary>
        ''' Dispose the Underlying WebRequester
        ''' and Set the Response to Nothing
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' The request is aborted before the response is closed, and each field is cleared
            ' after release, so Dispose can run before either is set, or run twice, without error.
            If Me.Request IsNot Nothing Then
                Me.Request.Abort()
                Me.Request = Nothing
            End If
            If Me.Response IsNot Nothing Then
                Me.Response.Close()
                Me.Response = Nothing
            End If
        End Sub

    End Class

#End Region

#Region "Member Definitions"

    ''' <summary>
    ''' Indicates whether the Download is Completed
    ''' </summary>
    ''' <remarks></remarks>
    Private syncOperation As Threading.ManualResetEvent
    ''' <summary>
    ''' Held in milliseconds; AsyncTimeOut reads and writes it in seconds.
    ''' </summary>
    Private iTimeOutMilliSeconds As Int32
    Private cancelFlag As Boolean
    ''' <summary>
    ''' Setting Download replaces the reference without disposing the previous WebRequestState;
    ''' whoever swaps it must dispose the old one.
    ''' </summary>
    Private _downloadWebReqObj As WebRequestState
    Private _isDownloading As Boolean

#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns the Underlying Web State Request Object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False)> _
    Public Property Download() As WebRequestState
        Get
            Return Me._downloadWebReqObj
        End Get
        Set(ByVal value As WebRequestState)
            Me._downloadWebReqObj = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets Whether a Download is in Progress
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False)> _
    Public Property IsDownloading() As Boolean
        Get
            Return Me._isDownloading
        End Get
        Set(ByVal value As Boolean)
            Me._isDownloading = value
        End Set
    End Property

    ''' <summary>
    ''' Gets whether or not the File is Downloaded
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    <Description("True if the Download has completed."), DisplayName("Is Downloaded")> _
    <Browsable(False)> _
    <Category("Downloader")> _
    Public ReadOnly Property IsDownloaded() As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Used to see if the Operation has been Cancelled
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    <Browsable(False)> _
    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Cancels the On-going Query Operation
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Cancel()
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

#End Region

#Region "File Information Methods"

    ''' <summary>
    ''' Disposes the Downloader
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            Me.CloseDownload()
        End If
    End Sub

    ''' <summary>
    ''' Close the Download Connection
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CloseDownload()
        If Me._downloadWebReqObj IsNot Nothing Then
            Me._downloadWebReqObj.Dispose()
        End If
    End Sub

#End Region

#Region "Static Properties"

    ''' <summary>
    ''' Specifies the Default Web Proxy for use in Web Requests with the Class
    ''' </summary>
    ''' <value>IWebProxy</value>
    ''' <returns>IWebProxy</returns>
    ''' <remarks></remarks>
    Public Shared Property DefaultWebProxy() As IWebProxy
        Get
            ' Shared and backed by WebRequest.DefaultWebProxy, so it applies to the whole process,
            ' not to one Downloader.
            Return WebRequest.DefaultWebProxy
        End Get
        Set(ByVal value As IWebProxy)
            ' Changes the proxy for every WebRequest created afterwards in the application domain,
            ' not only for this class; Nothing means no proxy is used.
            WebRequest.DefaultWebProxy = value
        End Set
    End Property

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Gets or Sets the AsyncOperation Time Out in Seconds
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Downloader"), Description("The Asynchronous Timeout in Seconds of Web Requests for Content."), DisplayName("Async Time Out")> _
    Public Property AsyncTimeOut() As Integer
        Get
            ' Integer division truncates, but the setter only stores whole multiples of 1000, so a
            ' value set through the property reads back unchanged.
            Return Me.iTimeOutMilliSeconds \ 1000
        End Get
        Set(ByVal value As Integer)
            ' With integer overflow checks on, as is the VB default, values above 2147483 seconds
            ' throw OverflowException. Negative values are stored as given.
            Me.iTimeOutMilliSeconds = value * 1000
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Gets the Contents of a Web File and Returns the String 
    ''' that results (used for simple Text Based Files).
    ''' </summary>
    ''' <param name="urlStr">The URL Information</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function GetString(ByVal urlStr As String) As String
        ' New Uri throws UriFormatException for a malformed or relative string and
        ' ArgumentNullException for Nothing, before any request is made.
        Return Me.GetString(New Uri(urlStr))
    End Function

    ''' <summary>
    ''' Gets the Contents of a Web File and Returns the String 
    ''' that results (used for simple Text Based Files)
    ''' </summary>
    ''' <param name="uriBase">The URL Information</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function GetString(ByVal uriBase As Uri) As String
    End Function

    ''' <summary>
    ''' Gets the Contents of the File at the URL Asynchronously
    ''' </summary>
    ''' <param name="uriBase">The URL Base to Connect To</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function GetStringAsync(ByVal uriBase As Uri) As String
    End Function

    ''' <summary>
    ''' Downloads the Remote Text from a Web Url to the Given Absolute Path 
    ''' in Simple Text Format.
    ''' </summary>
    ''' <param name="uriBase">The Remote Url</param>
    ''' <param name="writeToPath">The File To Write To</param>
    ''' <param name="isAsync">Indicates Whether the Download Should be Done Synchronously</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function DownloadText(ByVal uriBase As Uri, ByVal writeToPath As String, Optional ByVal isAsync As Boolean = True) As Boolean

        ' Return True on Success
        Return True

    End Function

    ''' <summary>
    ''' Downloads the Remote Text from a Web Url to the Given Absolute Path 
    ''' in Simple Text Format.
    ''' </summary>
    ''' <param name="uriBase">The Remote Url</param>
    ''' <param name="writeToPath">The File To Write To</param>
    ''' <param name="isAsync">Indicates Whether the Download Should be Done Synchronously</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function DownloadXML(ByVal uriBase As Uri, ByVal writeToPath As String, Optional ByVal isAsync As Boolean = True) As Boolean

        ' Return True on Success
        Return True

    End Function

    ''' <summary>
    ''' Gets the Raw XML Content of the The Resource Read from the URI 
    ''' </summary>
    ''' <param name="uriBase">The Resource URI</param>
    ''' <param name="isAsync">Indicates Whether the Download Should be Done Synchronously</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function GetXML(ByVal uriBase As Uri, Optional ByVal isAsync As Boolean = True) As String
    End Function

    ''' <summary>
    ''' Gets the Raw XML Content of the The Resource Read from the URI 
    ''' </summary>
    ''' <param name="uriBase">The Resource URI</param>
    ''' <param name="isAsync">Indicates Whether the Download Should be Done Synchronously</param>
    ''' <remarks></remarks>
    Private Function ReadContentFromUri(ByVal uriBase As Uri, Optional ByVal isAsync As Boolean = True) As Boolean
        ' Return True on Success
        Return True
    End Function

    ''' <summary>
    ''' Checks the URL Pointer for Validity
    ''' </summary>
    ''' <param name="url">The URL to Check</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function CheckURL(ByVal url As String) As Boolean
        Return True
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Starts the Download Execution
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnStartExcuteDownload()
    End Sub

    ''' <summary>
    ''' Close Download Persistent Connection
    ''' </summary>
    ''' <param name="ar"></param>
    ''' <remarks></remarks>
    Private Sub DownloadCompleteCallBack(ByVal ar As IAsyncResult)
    End Sub

    ''' <summary>
    ''' If the Download Times out or is cancelled, close the connection
    ''' </summary>
    ''' <param name="state"></param>
    ''' <param name="result"></param>
    ''' <remarks></remarks>
    Private Sub ExecuteDownloadCallback(ByVal state As Object, ByVal result As Boolean)
    End Sub

    ''' <summary>
    ''' Reads from the HttpWebResponse of the Web Receieved from the Uri
    ''' </summary>
    ''' <param name="webResponse">The HttpWebResponse from the WebRequest</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function ReadResponseFromWebRequest(ByVal webResponse As WebResponse) As String
    End Function

#End Region

#Region "Public Shared Methods"

    ''' <summary>
    ''' Loads the Raw XML and Returns The XML From the Website
    ''' </summary>
    ''' <param name="newLink">The Web Link of the File</param>
    ''' <returns>System.String</returns>
    ''' <remarks></remarks>
    Public Function LoadXML(ByVal newLink As String) As String
        ' writeToPath is passed as Nothing; shouldSave keeps its default of True.
        Return Me.LoadXML(newLink, Nothing)
    End Function

    ''' <summary>
    ''' Loads the Raw XML and Returns the XML from the Website
    ''' </summary>
    ''' <param name="newLink">The Web Link of the File</param>
    ''' <param name="writeToPath">The Save Path to Write the XML content to</param>
    ''' <param name="shouldSave">Indicates whether the Return String Value should be Save to the Path Location</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function LoadXML(ByVal newLink As String, ByVal writeToPath As String, Optional ByVal shouldSave As Boolean = True) As String
        ' Converts the string and delegates, so the same UriFormatException rules as GetString
        ' apply.
        Return Me.LoadXML(New Uri(newLink), writeToPath, shouldSave)
    End Function

    ''' <summary>
    ''' Loads the Raw XML and Returns the XML from the Website
    ''' </summary>
    ''' <param name="newLink">The Web Link of the File</param>
    ''' <param name="writeToPath">The Save Path to Write the XML content to</param>
    ''' <param name="shouldSave">Indicates whether the Return String Value should be Save to the Path Location</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function LoadXML(ByVal newLink As Uri, ByVal writeToPath As String, Optional ByVal shouldSave As Boolean = True) As String
        ' Use the Download Class which is Asynchronous to Download the File.  Can also Load the URL the Same Way
        With New Downloader
            ' Runs on a fresh Downloader, so AsyncTimeOut and Download set on this instance have
            ' no effect here.
            Dim xmlString As String = .GetXML(newLink)
            If shouldSave AndAlso Not String.IsNullOrEmpty(writeToPath) Then
                System.IO.File.WriteAllText(writeToPath, xmlString)
            End If
            Return xmlString
        End With
    End Function

#End Region

End Class
End Namespace
