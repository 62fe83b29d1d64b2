' Holds one shared, process-wide data context that report tools can read through HasContext and
' ContextData. Each object overload of Load first clears the previous context, then stores the
' given object and sets HasContext only when the argument isn't Nothing. The string overload
' always sets a context by wrapping the name and value in a new ReportDataSourceItem's Parameters.
' Dispose only clears the shared state.
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core

Namespace DataReportDesigner
Public Class DataSourceContext

    Public Shared Property HasContext As Boolean
    Public Shared Property ContextData As DataClass
    ''' <summary>
    ''' HasContext starts False, and ContextData starts as Nothing.
    ''' </summary>
    Shared Sub New()
        HasContext = False
    End Sub

    Public Shared Sub Clear()
        HasContext = False
        ContextData = Nothing
    End Sub

    Public Shared Sub Load(sourceData As ReportDataSourceItem)
        ' Clearing first means a Nothing argument leaves an empty context rather than the one from
        ' an earlier load.
        Clear()
        If sourceData IsNot Nothing Then
            HasContext = True
            ContextData = sourceData
        End If


    End Sub

    Public Shared Sub Load(sourceData As ReportDataTableGrouping)
        Clear()
        If sourceData IsNot Nothing Then
            HasContext = True
            ContextData = sourceData
        End If

    End Sub

  
    Public Shared Sub Load(sourceData As ReportDataPivotTabling)
        Clear()
        If sourceData IsNot Nothing Then
            HasContext = True
            ContextData = sourceData
        End If

    End Sub

   
    Public Shared Sub Load(sourceData As ReportChartingBase)
        Clear()
        If sourceData IsNot Nothing Then
            HasContext = True
            ContextData = sourceData
        End If

    End Sub

   
    Public Shared Sub Load(sourceData As ReportDataTreeing)
        Clear()
        If sourceData IsNot Nothing Then
            HasContext = True
            ContextData = sourceData
        End If

    End Sub



    ''' <summary>
    ''' Unlike the object overloads, there is no null check here, so a context is set even when
    ''' value is Nothing.
    ''' </summary>
    Public Shared Sub Load(parameterName As String, value As Object)
        Clear()
        HasContext = True
        ' A fresh item is created on each call, so no parameters from an earlier load carry over.
        ContextData = New ReportDataSourceItem
        ContextData.Parameters.Add(parameterName, value)

    End Sub

    Public Shared Sub Dispose()
        Clear()

    End Sub

End Class
End Namespace
