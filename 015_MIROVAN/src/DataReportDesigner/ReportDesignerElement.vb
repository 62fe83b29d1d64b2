Namespace DataReportDesigner
''' <summary>
''' Binary serialization also needs the base class marked Serializable.
''' </summary>
<Serializable>
Public Class ReportDesignerElement
    Inherits DataEngine.Core.EngineDataClassBase

    ''' <summary>
    ''' The kinds of designer element.
    ''' </summary>
    Public Enum ItemTypes
        ReportPublish
    End Enum

    ''' <summary>
    ''' The kind of this element.
    ''' </summary>
    Protected _BuildItemType As ItemTypes

    ''' <summary>
    ''' The data row of the element's record, the data class's current row.
    ''' </summary>
    Protected Property _DataRow As DataRow
        Get
            Return pRowData
        End Get
        Set(ByVal value As DataRow)
            pRowData = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal argDR As DataEngine.Core.DataSource)
        MyBase.New()
        Me.DataSource = argDR

    End Sub

End Class
End Namespace
