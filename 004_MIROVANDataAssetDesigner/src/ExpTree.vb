Imports System.Windows.Forms

Namespace Global.MIROVAN.EnhControls

    ''' <summary>
    ''' The folder tree of the file package manager, where the files to pack are picked.
    ''' </summary>
    Public Class ExpTree
        Inherits TreeView
    End Class

End Namespace
