' Extends the file-name dialog editor so a property grid picks a path, and reports paint support
' so the grid asks it to draw a value preview.
Imports System.Windows.Forms.Design

Namespace DataReportEngine
Public Class ImageValueEditor
    Inherits System.Windows.Forms.Design.FileNameEditor

    Public Overrides Function GetPaintValueSupported(ByVal Obj As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Sub PaintValue(ByVal data As System.Drawing.Design.PaintValueEventArgs)
    End Sub
End Class
End Namespace
