Namespace DataAssetDesigner
    ''' <summary>
    ''' Base of the programs' AppUI classes (DataReportDesigner.AppUI in IndigoDRD, AppUI in
    ''' IndigoDQM): what the windows that their Show methods open have in common.
    ''' </summary>
    Public Class AppUI

        ''' <summary>
        ''' The program's main window. The tool windows that open inside it take it as their
        ''' MdiParent; while it is Nothing they open as windows of their own.
        ''' </summary>
        Public Shared Property ApplicationShell As Form

        ''' <summary>
        ''' Whether the program's tools window shows beside its designers: when a designer opens,
        ''' the tools window, if there is one, is shown (True) or hidden (False).
        ''' </summary>
        Public Shared Property ApplicationTools As Boolean = True

    End Class
End Namespace
