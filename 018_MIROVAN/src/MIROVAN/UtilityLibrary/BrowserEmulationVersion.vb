Namespace MIROVAN.UtilityLibrary
'https://msdn.microsoft.com/en-us/library/ee330730(v=vs.85).aspx
    Public Enum BrowserEmulationVersion
        ''' <summary>
        ''' Values are explicit codes rather than a sequence. Default is 0, so a field of this type
        ''' that is never assigned means Default. Keep each number exactly as it is.
        ''' </summary>
        [Default] = 0 ' Default behavior is IE7 behavior
        Version7 = 7000 ' Internet Explorer 7. Standards mode. Default mode for IE7.
        Version8 = 8000 '  Internet Explorer 8. Standards mode. Default mode for IE8.
        Version8Standards = 8888 ' Internet Explorer 8. Strict Standards mode. A page will appear in Strict Standards mode regardless of the declared DOCTYPE.
        Version9 = 9000 ' Internet Explorer 9. Standards mode. Default mode for IE9.
        Version9Standards = 9999
        Version10 = 10000 ' Internet Explorer 10.
        Version10Standards = 10001 ' Internet Explorer 10. Strict Standards mode. A page will appear in Strict Standards mode regardless of the declared DOCTYPE
        Version11 = 11000 '     Windows Internet Explorer 11. Delivers standards-based IE11. Available in: C++, .NET
        Version11Edge = 11001 '    Windows Internet Explorer 11. Strict Standards mode. Delivers standards-based IE11; however, the document is always Edge standards mode. Available in: C++, .NET
End Enum
End Namespace
