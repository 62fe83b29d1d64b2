' Holds the most derived expression class, which inherits from ReportExpressionRule and therefore
' from ReportExpressionItem, plus a typed collection of it. It overrides ToOutput and each Set
' hook, so a call to one of those members through any base-typed reference runs the code here.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

    <Serializable()> _
    <XmlRoot("ReportExpressionBaseItem")> _
    <XmlType(TypeName:="ReportExpressionBaseItem")> _
    Public Class ReportExpressionBaseItem
        Inherits ReportExpressionRule

#Region " Properties "

        ''' <summary>
        ''' Declaring Overloads with the same signature as the inherited Fields hides that property,
        ''' so this auto-property keeps its own backing field, separate from the one reached through
        ''' a ReportExpressionItem reference.
        ''' </summary>
        <Description("The list of Report Fields for the Report Expression.")> _
        <DisplayName("Fields")> _
        <Category("Report Expression")> _
        <Title("Report Fields")> _
        <ItemName("ReportField")> _
        Public Overloads Property Fields As ReportFieldings

#End Region

#Region " Methods "

        Public Overrides Function ToOutput(ByVal xform As String) As String
            Return Nothing
        End Function

        Public Overrides Sub SetReport(ByVal report As Report)

        End Sub

        Public Overrides Sub SetParent(ByVal report As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase, ByVal dataItem As Object)

        End Sub

#End Region

    End Class

    <Serializable()> _
    Public Class ReportExpressionBaseItems
        Inherits EngineCollectionBase(Of ReportExpressionBaseItem)

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

#End Region

    End Class


End Namespace
