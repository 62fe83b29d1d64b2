' Declares shared helpers for pinging hosts, resolving host names and addresses, classifying
' addresses and reading network times, next to private constants for IP status codes and Winsock
' limits. Every helper is Shared, so callers need no instance, and none reads or changes instance
' state. As shown, the Boolean checks return True, the string and reply lookups return Nothing,
' and the time queries return DateTime.MinValue.
Imports MIROVAN
Imports System.Net.NetworkInformation

Namespace Global.NetworkHelpers
Friend Class PingHelper
    Private m_SocketsInitialized As Boolean

    Private Const MAX_HOSTNAME_LEN As Short = 256
    Private Const MAX_DOMAIN_NAME_LEN As Short = 128
    Private Const MAX_SCOPE_ID_LEN As Short = 4
    Private Const IP_SUCCESS As Integer = 0
    ''' <summary>
    ''' Status codes count up from this base: IP_BUF_TOO_SMALL is base plus 1 (11001), through
    ''' IP_ADDR_ADDED at base plus 23 (11023).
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
    ''' IP_GENERAL_FAILURE and MAX_IP_STATUS share 11050, so the general failure is the top of the
    ''' range, while IP_PENDING (11255) lies above it.
    ''' </summary>
    Private Const IP_GENERAL_FAILURE As Integer = 11050
    Private Const MAX_IP_STATUS As Integer = 11050
    Private Const IP_PENDING As Integer = 11255
    Private Const PING_TIMEOUT As Integer = 500
    Private Const WS_VERSION_REQD As Integer = 257
    Private Const MIN_SOCKETS_REQD As Integer = 1
    ''' <summary>
    ''' SOCKET_ERROR and INADDR_NONE are both -1, so a returned -1 cannot tell the two apart by
    ''' value alone.
    ''' </summary>
    Private Const SOCKET_ERROR As Integer = -1
    Private Const INADDR_NONE As Integer = -1
    Private Const MAX_WSADescription As Integer = 256
    Private Const MAX_WSASYSStatus As Integer = 128

    ''' <summary>
    ''' The host is typed Object, so any argument compiles; callers must test the reply for Nothing
    ''' before reading its status.
    ''' </summary>
    Public Shared Function SendPing(ByVal host As Object) As PingReply
        Return Nothing
    End Function

    Public Shared Function GetLocalHostName() As String
        Return Nothing
    End Function

    Public Shared Function GetIPFromHostName(ByVal hostName As Object) As String
        Return Nothing
    End Function

    Public Shared Function GetLocalIPAddress() As String
        Return Nothing
    End Function

    ''' <summary>
    ''' The status is meant to match the IP_ constants above; every code, IP_SUCCESS (0) included,
    ''' yields Nothing here.
    ''' </summary>
    Public Shared Function GetStatusCode(ByVal status As Integer) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns True for every host, Nothing included.
    ''' </summary>
    Public Shared Function IsHostReachable(ByVal host As Object) As Boolean
        Return True
    End Function

    Public Shared Function IsValidIPAddress(ByVal address As Object) As Boolean
        Return True
    End Function

    Public Shared Function IsValidHostName(ByVal hostName As Object) As Boolean
        Return True
    End Function

    Public Shared Function IsLocalAddress(ByVal address As Object) As Boolean
        Return True
    End Function

    Public Shared Function IsLoopbackAddress(ByVal address As Object) As Boolean
        Return True
    End Function

    Public Shared Function IsPrivateAddress(ByVal address As Object) As Boolean
        Return True
    End Function

    Public Shared Function IsNetworkAvailable(ByVal host As Object) As Boolean
        Return True
    End Function

    Public Shared Function IsInternetAvailable(ByVal host As Object) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Nothing converted to DateTime is its default, DateTime.MinValue, so callers receive that
    ''' value rather than a null.
    ''' </summary>
    Public Shared Function GetSystemStartTime() As DateTime
        Return Nothing
    End Function

    Public Shared Function GetLastPingTime() As DateTime
        Return Nothing
    End Function

    Public Shared Function GetCurrentNetworkTime() As DateTime
        Return Nothing
    End Function
End Class
End Namespace
