Namespace DataReportDesigner
''' <summary>
''' Binary serialization also needs the base class marked Serializable.
''' </summary>
<Serializable>
Public Class ReportDesignerElement
    Inherits DataEngine.Core.EngineDataClassBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal argDR As DataEngine.Core.DataSource)
        MyBase.New()
        Me.DataSource = argDR

    End Sub

End Class
End Namespace
