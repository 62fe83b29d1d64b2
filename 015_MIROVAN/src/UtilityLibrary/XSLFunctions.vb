' Supplies a fixed list of XPath function names as plain text. Every entry except the first ends
' with empty parentheses.
Namespace UtilityLibrary
    Public Class XSLFunctions
        Private _XslFunctions As List(Of String)
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Each call builds a new list of 22 names in the order of the Add calls, so a caller may
        ''' change the result without affecting later calls.
        ''' </summary>
        Public Shared Function GetXslFunctions() As List(Of String)
            Dim V As New List(Of String)
            V.Add("xs:string")
            V.Add("normalize-space()")
            V.Add("concat()")
            V.Add("string-join()")
            V.Add("substring()")
            V.Add("upper-case()")
            V.Add("lower-case()")
            V.Add("format-number()")
            V.Add("number()")
            V.Add("name()")
            V.Add("count()")
            V.Add("position()")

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
