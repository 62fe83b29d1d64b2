' Stand-in for XSDDiagram (a library that draws XML schemas as diagrams), which can't be had here.
' The callers keep fields of these types and call none of their members, so the types carry none.
Namespace XSDDiagram

    ''' <summary>A loaded schema.</summary>
    Public Class Schema
    End Class

    ''' <summary>One schema item (element, type, group).</summary>
    Public Class XSDObject
    End Class

End Namespace

Namespace XSDDiagram.Rendering

    Public Class DiagramItem
    End Class

    Public Class Diagram
    End Class

    Public Class DiagramGdiRenderer
    End Class

    Public Class DiagramPrinter
    End Class

End Namespace
