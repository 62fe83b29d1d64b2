' Professional toolbar renderer that draws every part except button backgrounds.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Namespace DataReportDesigner
Public Class MyRenderer
    Inherits ToolStripProfessionalRenderer
    ''' <summary>
    ''' The empty override skips the base class's drawing of button backgrounds, including hover and
    ''' pressed states.
    ''' </summary>
    Protected Overrides Sub OnRenderButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
    End Sub
End Class
End Namespace
