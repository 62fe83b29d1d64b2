' Holds the product's website and support page addresses as string constants, visible only within
' this assembly.
Imports MIROVAN.DataAssetEngine
Namespace Global.Support

    ''' <summary>
    ''' Product web addresses
    ''' </summary>
    Friend Module SupportLinks

        Public Const WebsiteUrl As String = "http://www.vendor.example"
        Public Const SupportUrl As String = "http://www.vendor.example/support"

    End Module

End Namespace
