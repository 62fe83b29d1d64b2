' Groups shared network helpers for pinging, resolving names and addresses, classifying hosts and
' reading times, on a class visible only within its own assembly. Each function returns a fixed
' value without using its argument. The lookup and text functions give Nothing, every Is test
' gives True, and the time functions give the default DateTime. Host parameters are typed Object,
' so any value, including Nothing, is accepted.
Imports MIROVAN
Imports System.Net.NetworkInformation

Namespace Global.NetUtilities
Friend Class NetworkInfo

  Private m_Enabled As Boolean

  ''' <summary>
  ''' IP_ADDRESS_LENGTH of 4 matches the byte count of an IPv4 address.
  ''' </summary>
  Private Const MAX_NAME_LENGTH As Short = 256
  Private Const MAX_DESCRIPTION_LENGTH As Short = 128
  Private Const IP_ADDRESS_LENGTH As Short = 4

  Private Const IP_SUCCESS As Integer = 0
  ''' <summary>
  ''' Status codes are IP_STATUS_BASE plus an offset: IP_BUF_TOO_SMALL is 11000 + 1, and the run
  ''' rises by one up to IP_ADDR_ADDED at 11000 + 23.
  ''' </summary>
  Private Const IP_STATUS_BASE As Integer = 11000
  Private Const IP_BUF_TOO_SMALL As Integer = 11001
  Private Const IP_DEST_NET_UNREACHABLE As Integer = 11002
  Private Const IP_DEST_HOST_UNREACHABLE As Integer = 11003
  Private Const IP_DEST_PROT_UNREACHABLE As Integer = 11004
  Private Const IP_DEST_PORT_UNREACHABLE As Integer = 11005
  Private Const IP_NO_RESOURCES As Integer = 11006
  Private Const IP_BAD_OPTION As Integer = 11007
  Private Const IP_HW_ERROR As Integer = 11008
  Private Const IP_PACKET_TOO_BIG As Integer = 11009
  Private Const IP_REQ_TIMED_OUT As Integer = 11010
  Private Const IP_BAD_REQ As Integer = 11011
  Private Const IP_BAD_ROUTE As Integer = 11012
  Private Const IP_TTL_EXPIRED_TRANSIT As Integer = 11013
  Private Const IP_TTL_EXPIRED_REASSEM As Integer = 11014
  Private Const IP_PARAM_PROBLEM As Integer = 11015
  Private Const IP_SOURCE_QUENCH As Integer = 11016
  Private Const IP_OPTION_TOO_BIG As Integer = 11017
  Private Const IP_BAD_DESTINATION As Integer = 11018
  Private Const IP_ADDR_DELETED As Integer = 11019
  Private Const IP_SPEC_MTU_CHANGE As Integer = 11020
  Private Const IP_MTU_CHANGE As Integer = 11021
  Private Const IP_UNLOAD As Integer = 11022
  Private Const IP_ADDR_ADDED As Integer = 11023
  ''' <summary>
  ''' MAX_IP_STATUS and IP_GENERAL_FAILURE share 11050, so the value alone does not say which name
  ''' was meant; IP_PENDING at 11255 lies above that maximum.
  ''' </summary>
  Private Const MAX_IP_STATUS As Integer = 11050
  Private Const IP_GENERAL_FAILURE As Integer = 11050
  Private Const IP_PENDING As Integer = 11255
  Private Const PING_TIMEOUT As Integer = 500
  Private Const WS_VERSION_REQD As Integer = 257
  Private Const MIN_SOCKETS_REQD As Integer = 1
  ''' <summary>
  ''' SOCKET_ERROR and INADDR_NONE are both -1, so a -1 result matches either name.
  ''' </summary>
  Private Const SOCKET_ERROR As Integer = -1
  Private Const INADDR_NONE As Integer = -1
  Private Const MAX_WSADescription As Integer = 256
  Private Const MAX_WSASYSStatus As Integer = 128

  Public Shared Function Ping(ByVal Host As Object) As PingReply
    ' Gives Nothing for any host, so callers must test for Nothing before reading a reply's
    ' status.
    Return Nothing
  End Function

  Public Shared Function GetLocalHostName() As String
    ' Gives Nothing, as do GetIPAddress and GetLocalIPAddress.
    Return Nothing
  End Function

  Public Shared Function GetIPAddress(ByVal Host As Object) As String
    Return Nothing
  End Function

  Public Shared Function GetLocalIPAddress() As String
    Return Nothing
  End Function

  Public Shared Function GetStatusCodeText(ByVal Status As Integer) As String
    ' Gives Nothing for every code, including those defined above.
    Return Nothing
  End Function

  Public Shared Function IsHostReachable(ByVal Host As Object) As Boolean
    ' This and every Is function below return True for any Host, even Nothing or an empty string.
    Return True
  End Function

  Public Shared Function IsValidAddress(ByVal Host As Object) As Boolean
    Return True
  End Function

  Public Shared Function IsLocalHost(ByVal Host As Object) As Boolean
    Return True
  End Function

  Public Shared Function IsInternetAddress(ByVal Host As Object) As Boolean
    Return True
  End Function

  Public Shared Function IsDomainName(ByVal Host As Object) As Boolean
    Return True
  End Function

  Public Shared Function IsNetworkShare(ByVal Host As Object) As Boolean
    Return True
  End Function

  Public Shared Function IsServerAvailable(ByVal Host As Object) As Boolean
    Return True
  End Function

  Public Shared Function IsPingable(ByVal Host As Object) As Boolean
    Return True
  End Function

  Public Shared Function GetNetworkTime() As DateTime
    ' Returning Nothing from a DateTime function yields DateTime.MinValue, not a null reference;
    ' the same holds for GetLocalTime and GetUniversalTime.
    Return Nothing
  End Function

  Public Shared Function GetLocalTime() As DateTime
    Return Nothing
  End Function

  Public Shared Function GetUniversalTime() As DateTime
    Return Nothing
  End Function

End Class
End Namespace
