Imports MIROVAN.DataAssetDesigner

Namespace DataReportDesigner
''' <summary>
''' OnAppClosed raises AppClosed when the program ends. OnFormClosed is empty, so FormClosed is not
''' raised from here.
''' </summary>
Public Class FormHandler
    Delegate Sub AppClosedEventHandler()

    Public Shared Event AppClosed As AppClosedEventHandler
    Delegate Sub FormClosedEventHandler(sender As Object)

    Public Shared Event FormClosed As FormClosedEventHandler

    Public Shared Sub OnFormClosed()
        
    End Sub

    Public Shared Sub OnAppClosed()
        RaiseEvent AppClosed()
    End Sub

    ''' <summary>
    ''' Opens the report designer; with showTools the report manager (the tools window) opens
    ''' beside it.
    ''' </summary>
    Public Shared Sub OpenReportDesigner(ByVal showTools As Boolean)
        AppUI.ShowReportDesigner()
        If showTools Then AppUI.ShowTools()
    End Sub

    ''' <summary>
    ''' Opens the report manager (the tools window); with showDesigner the report designer opens
    ''' too.
    ''' </summary>
    Public Shared Sub OpenReports(ByVal showDesigner As Boolean)
        AppUI.ShowTools()
        If showDesigner Then AppUI.ShowReportDesigner()
    End Sub

    
End Class
End Namespace
