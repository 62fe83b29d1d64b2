Imports MIROVAN
Imports System.Runtime.InteropServices

Namespace Global.Common
Module modCommon
    Public Const SUPPORT_URL As String = "http://www.vendor.example/support"
    Public Const OPTION_A_ENABLED As Boolean = False
    ''' <summary>
    ''' Holds the Value string of the application assembly's GuidAttribute, which the module
    ''' constructor assigns before any other member of this module can be read.
    ''' </summary>
    Public AppGuid As Object
    Public Const WEBSITE_URL As String = "http://www.vendor.example"
    Public bStarted As Boolean

    Public Const REGISTRY_KEY As String = "Software\MIROVAN Software"
    Public Const PRODUCT_ID As String = "28"

    Public Const OPTION_C_ENABLED As Boolean = True
    Public Const OPTION_B_ENABLED As Boolean = False
    Public oGlobalObject1 As Object
    Public oGlobalObject2 As Object

    ''' <summary>
    ''' A module's shared constructor runs once, on first access to any of its members, so bStarted
    ''' and AppGuid are set before callers see them.
    ''' </summary>
    Sub New()
        bStarted = False
        ' This reads the GuidAttribute of the application assembly. Index (0) throws if the
        ' assembly carries no such attribute.
        AppGuid = CType(My.Application.GetType().Assembly.GetCustomAttributes(GetType(GuidAttribute), False)(0), GuidAttribute).Value
        ' InitGlobals is called last, so it can rely on AppGuid already being set.
        InitGlobals()
    End Sub

    Public Sub InitGlobals()
    End Sub

    Public Sub ShowSplash(Optional oSender As Object = Nothing)

    End Sub

    Public Sub Cleanup()

    End Sub
End Module
End Namespace
