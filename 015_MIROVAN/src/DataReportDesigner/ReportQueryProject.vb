' Three serializable DataQueryProject subclasses, named for table, data source and chart projects,
' each adding only a DesignXML string.
Imports MIROVAN.DataReportEngine
Namespace DataReportDesigner
<Serializable()> Public Class DataTableProject
    Inherits DataQueryProject

    Public Property DesignXML() As String
End Class

<Serializable()> Public Class DataSourceProject
    Inherits DataQueryProject
    Public Property DesignXML() As String
End Class

<Serializable()> Public Class DataChartProject
    Inherits DataQueryProject
    Public Property DesignXML() As String
End Class
End Namespace
