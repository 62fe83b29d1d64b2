''' <summary>
''' Shared values of the engine: the default URL addresses that SchemeList offers, named by their
''' ports (8072, 8080, 304) and by the secure scheme.
''' </summary>
Public NotInheritable Class [Shared]
    Public Const URL_Dflt_Addr_8072 As String = "http://localhost:8072"
    Public Const URL_Dflt_Addr_Secure As String = "https://localhost"
    Public Const URL_Dflt_Addr_8080 As String = "http://localhost:8080"
    Public Const URL_Dflt_Addr_304 As String = "http://localhost:304"
End Class
