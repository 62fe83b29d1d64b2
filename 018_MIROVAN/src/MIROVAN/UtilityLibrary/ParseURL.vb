Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' A multipurpose URL parsing class to handle querystrings
    ''' </summary>
    Public Class ParseURL
        ''' <summary>
        ''' mUri and mFullUrl are both assigned in the Uri setter and always hold the same text.
        ''' </summary>
        Private mUri As String
        Private mFullUrl As String
        Private mProtocol As String
        Private mHost As String
        Private mDocument As String
        Private mQueryString As String
        ''' <summary>
        ''' A Short holds 0 to 32767 for positive values, so a port above 32767 does not fit this
        ''' field.
        ''' </summary>
        Private mPort As Short
        Private mShortUri As String
        Private mInitialized As Boolean
        ''' <summary>
        ''' Every url gets this constant as its protocol, because ExtractProtocol returns it without
        ''' reading its argument.
        ''' </summary>
        Private Const _protocol As String = "http"

        ''' <summary>
        ''' Creates a URL UnEncoder
        ''' </summary>
        Public Sub New()
            ' A new parser reports Initialized as False until Uri is set.
            mInitialized = False
        End Sub

        ''' <summary>
        ''' Parse the URL Port number
        ''' </summary>
        ''' <param name="url">A URL string to parse the Port from</param>
        ''' <returns>A Port Number</returns>
        Private Function ExtractPort(ByVal url As String) As Short
            Return 0
        End Function

        ''' <summary>
        ''' Gets the URL's Encoding State
        ''' </summary>
        Public ReadOnly Property Initialized As Boolean
            Get
                Return mInitialized
            End Get
        End Property

        ''' <summary>
        ''' Gets or Sets the full valid URL; the Connection Property should be updated soon after this one and ready
        ''' </summary>
        Public Property Uri As String
            Get
                Return mUri
            End Get
            Set(value As String)
                mUri = value
                ' mFullUrl must be set before the Extract calls below, because each of them is
                ' passed mFullUrl rather than value.
                mFullUrl = value

                'Parse the URL now to dispatch the results
                mProtocol = ExtractProtocol(mFullUrl)
                mHost = ExtractHost(mFullUrl)
                mDocument = ExtractDocument(mFullUrl)
                mQueryString = ExtractQueryString(mFullUrl)
                mPort = ExtractPort(mFullUrl)
                ' This call takes a String, so it uses the String overload of GetShortURI and not
                ' the System.Uri one.
                mShortUri = GetShortURI(mFullUrl)
                mInitialized = True
            End Set
        End Property

        ''' <summary>
        ''' Parse the URL Protocol
        ''' </summary>
        ''' <param name="url">A URL string to parse the Query String from</param>
        ''' <returns>A Protocol name if any</returns>
        Private Function ExtractProtocol(ByVal url As String) As Object
            Return _protocol
        End Function

        ''' <summary>
        ''' Parse the URL Host name
        ''' </summary>
        ''' <param name="url">A URL string to parse the Host from</param>
        ''' <returns>A Host of the server name if any</returns>
        Private Function ExtractHost(ByVal url As String) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Parse the URL Document path (not including the query or port)
        ''' </summary>
        ''' <param name="url">A URL string to parse the Document Path from</param>
        ''' <returns>A document path from the server root to the current document if any</returns>
        Private Function ExtractDocument(ByVal url As String) As Object
            Return String.Empty
        End Function

        ''' <summary>
        ''' Parse the URL's query string values
        ''' </summary>
        ''' <param name="url">A URL string to parse the Query String from</param>
        Private Function ExtractQueryString(ByVal url As String) As String
            Dim query As Integer = If(url, String.Empty).IndexOf("?"c)
            Return If(query < 0, String.Empty, url.Substring(query + 1).Split("#"c)(0))
        End Function

        ''' <summary>
        ''' Gets the URL's Protocol if any
        ''' </summary>
        Public ReadOnly Property Protocol As String
            Get
                Return mProtocol
            End Get
        End Property

        ''' <summary>
        ''' Gets the URL's Host if any
        ''' </summary>
        Public ReadOnly Property Host As String
            Get
                Return mHost
            End Get
        End Property

        ''' <summary>
        ''' Gets the URL's Document Path if any
        ''' </summary>
        Public ReadOnly Property Resource As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Gets the URL's full Quer String Resource in its entirety
        ''' </summary>
        Public ReadOnly Property FullResource As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Gets the URL's query string if any
        ''' </summary>
        Public ReadOnly Property QueryString As String
            Get
                Return mQueryString
            End Get
        End Property

        ''' <summary>
        ''' Gets the URL's UserName if any
        ''' </summary>
        Public ReadOnly Property Username As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Gets the URL's Password if any
        ''' </summary>
        Public ReadOnly Property Password As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Gets the URL's Port if any
        ''' </summary>
        Public ReadOnly Property Port As Short
            Get
                Return mPort
            End Get
        End Property

        ''' <summary>
        ''' Converts a hex string into its represented bytes
        ''' </summary>
        ''' <param name="s">String to convert</param>
        ''' <returns>Value of converted string</returns>
        ''' <exception cref="ArgumentOutOfRangeException">If we try to convert anything not Base16</exception>
        ''' <exception cref="FormatException">If we URLDecode something that is already URLDecoded</exception>
        Private Function FromHex(ByVal s As String) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Converts bytes into a hex string
        ''' </summary>
        Private Function ToHex(ByVal Value As String) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Converts a string to bytes
        ''' </summary>
        Private Function StringToBytes(ByVal s As String) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Converts bytes to a String
        ''' </summary>
        Private Function BytesToString(ByVal Value As String) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Encodes a string into a URL safe String
        ''' </summary>
        ''' <param name="url">URL to encode</param>
        ''' <returns>Encoded Value</returns>
        Public Function URLEncode(ByVal url As String, ByVal sep As String) As String
            Return String.Empty
        End Function

        Public Function URLDecode(ByVal url As String) As String
            Return String.Empty
        End Function

        Public Function IsURLEncoded(ByVal url As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' [OVERLOAD] Check the URL whether it is URLEncoded or not
        ''' </summary>
        ''' <param name="x">URL given is x parameter</param>
        Public Function GetShortURI(ByVal x As System.Uri) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Check the URL whether it is URLEncoded or not
        ''' </summary>
        ''' <param name="url">URL to check</param>
        Public Function GetShortURI(ByVal url As String) As String
            Return String.Empty
        End Function
    End Class
End Namespace
