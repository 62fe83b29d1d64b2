Namespace UtilityLibrary
    Public Class XSLFunctions
        Private _XslFunctions As List(Of String)
        Public Sub New()
        End Sub
        ''' <summary>
        ''' A new list is returned on each call. Entries with the "xs:" prefix have no parentheses,
        ''' while the rest end in "()".
        ''' </summary>
        Public Shared Function GetXslFunctions() As List(Of String)
            Dim V As New List(Of String)
            V.Add("xs:string")
            V.Add("xs:normalize-space")
            V.Add("xs:concat")
            V.Add("xs:string-join")
            V.Add("xs:substring")
            V.Add("xs:upper-case")
            V.Add("xs:lower-case")
            V.Add("xs:format-number")
            V.Add("xs:number")
            V.Add("xs:name")
            V.Add("xs:count")
            V.Add("xs:position")

            V.Add("true()")

            V.Add("false()")

            V.Add("not()")

            V.Add("current()")

            V.Add("string-length()")

            V.Add("contains()")

            V.Add("starts-with()")

            V.Add("substring-before()")

            V.Add("substring-after()")

            V.Add("replace()")


            Return V
        End Function
    End Class
End Namespace
