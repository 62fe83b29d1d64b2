' Stand-in for the mshtml interfaces (Internet Explorer's HTML document object model, a COM
' library), which can't be had without Windows. The callers only type fields, properties and
' parameters with these interfaces and call none of their members.
Namespace mshtml

    Public Interface IHTMLDocument2
    End Interface

    Public Interface IHTMLElement
    End Interface

    Public Interface IHTMLTxtRange
    End Interface

    Public Interface IHTMLControlRange
    End Interface

    Public Interface IHTMLTable2
    End Interface

    Public Interface IHTMLTableRow
    End Interface

    Public Interface IHTMLTableCell
    End Interface

    Public Interface IMarkupPointer
    End Interface

End Namespace
