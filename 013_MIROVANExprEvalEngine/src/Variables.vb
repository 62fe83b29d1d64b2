''' <summary>
''' Uses the default string comparer, so names are case-sensitive; adding an existing name throws.
''' </summary>
Public Class Variables
    Inherits Dictionary(Of String, Object)
    Public Sub New()
    End Sub
    Public Sub New(ByVal dictionary As Dictionary(Of String, Object))
        MyBase.New(dictionary)
    End Sub
    Public Function Clone() As Variables
        Return New Variables(Me)
    End Function
    ''' <summary>
    ''' Loads the parent's variables into this scope; a name this scope already holds keeps its own value.
    ''' </summary>
    Public Sub LoadParent(ByVal parent As Variables)
        If parent Is Nothing OrElse parent Is Me Then Exit Sub
        For Each item As KeyValuePair(Of String, Object) In parent
            If Not Me.ContainsKey(item.Key) Then Me.Add(item.Key, item.Value)
        Next
    End Sub
    ''' <summary>
    ''' Sets every variable of this set into target, replacing what target holds under the same names.
    ''' </summary>
    Public Sub SetTo(ByVal target As Variables)
        For Each item As KeyValuePair(Of String, Object) In Me.ToList()
            target(item.Key) = item.Value
        Next
    End Sub
End Class
