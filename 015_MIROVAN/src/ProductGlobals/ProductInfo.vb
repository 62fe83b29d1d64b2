' Holds product-wide settings as constants, plus a GUID string read from the application
' assembly's GuidAttribute. The module constructor calls InitializeProduct, whose body is empty,
' so ProductInitialized keeps its False initializer.
Imports MIROVAN
Imports System.Runtime.InteropServices

Namespace Global.ProductGlobals
Module ProductInfo
  Public ProductInitialized As Boolean = False
  Public Const REGISTRY_KEY As String = "Software\MIROVAN Components"
  Public Const PRODUCT_ID As String = "28"
  Public Const IS_BETA_VERSION As Boolean = False
  Public Const IS_TRIAL_VERSION As Boolean = False
  Public Const IS_FULL_VERSION As Boolean = True
  ''' <summary>
  ''' If the assembly carries no GuidAttribute, indexing (0) throws, and the module's type
  ''' initialization fails on first use.
  ''' </summary>
  Public ProductGuid As Object = CType(My.Application.GetType().Assembly.GetCustomAttributes(GetType(GuidAttribute), False)(0), GuidAttribute).Value
  Public Const WEBSITE_URL As String = "http://www.vendor.example"
  Public Const SUPPORT_URL As String = "http://www.vendor.example/support"

  Sub New()
    InitializeProduct()
  End Sub

  Public Sub InitializeProduct()
  End Sub

  Private Sub LoadProductSettings()
  End Sub
End Module
End Namespace
