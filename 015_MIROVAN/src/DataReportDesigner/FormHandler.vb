Imports MIROVAN.DataAssetDesigner

Namespace DataReportDesigner
''' <summary>
''' OnFormClosed and OnAppClosed are empty, so neither shared event is raised from here.
''' </summary>
Public Class FormHandler
    Delegate Sub AppClosedEventHandler()

    Public Shared Event AppClosed As AppClosedEventHandler
    Delegate Sub FormClosedEventHandler(sender As Object)

    Public Shared Event FormClosed As FormClosedEventHandler

    Public Shared Sub OnFormClosed()
        
    End Sub

    Public Shared Sub OnAppClosed()
       
    End Sub

    
End Class
End Namespace
