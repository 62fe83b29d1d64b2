' Typed collection of ReportExpressionShared items, adding only a parameterless constructor to
' EngineCollectionBase.
Namespace DataReportEngine

    <Serializable()> _
    Public Class ReportExpressions
        Inherits EngineCollectionBase(Of ReportExpressionShared)

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

#End Region

    End Class

End Namespace
