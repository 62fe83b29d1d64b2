' Declares a FunctionDelegate subclass with four shared members, each taking the call's arguments
' as an Object array and returning an Object. Its four constructors only forward their arguments
' unchanged to the matching FunctionDelegate constructor, which holds the stored name and
' delegate.
Namespace [Function]
Public Class HTML
    Inherits FunctionDelegate
    Public Sub New()
        'Blank
    End Sub
    Public Sub New(ByVal e As String)
        MyBase.New(e)
    End Sub
    Public Sub New(ByVal e As String, ByVal x As [Delegate], Optional ByVal y As Integer = 0, Optional ByVal [as] As Integer = 0)
        MyBase.New(e, x, y, [as])
    End Sub
    Public Sub New(ByVal e As String, ByVal x As String, ByVal y As [Delegate], Optional ByVal [as] As Integer = 0, Optional ByVal [by] As Integer = 0)
        MyBase.New(e, x, y, [as], [by])
    End Sub
    Public Shared Function HTMLToXml(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function HTMLToText(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function ExtractLinks(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function ExtractEmails(ByVal e As Object()) As Object
        Return Nothing
    End Function
End Class
    End Namespace
