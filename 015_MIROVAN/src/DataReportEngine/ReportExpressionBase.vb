' Declares a report expression type on top of ReportBaseExpression. It redeclares Fields with
' property-grid and collection-editor metadata, and fixes its XML names to ReportExpressionBase.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

    <Serializable()> _
    <TypeConverter(GetType(ReportExpressionBasePropertiesConverter))> _
    <XmlRoot("ReportExpressionBase")> _
    <XmlType(TypeName:="ReportExpressionBase")> _
    Public Class ReportExpressionBase
        Inherits ReportBaseExpression

#Region " Properties "

        ''' <summary>
        ''' Auto-implemented property. If the base declares a Fields member with the same signature,
        ''' Overloads hides it, so code that holds the object as ReportBaseExpression reaches the
        ''' base member instead.
        ''' </summary>
        <Description("The list of Report Fields for the Report Expression.")> _
        <DisplayName("Fields")> _
        <Category("Report Expression")> _
        <Title("Report Fields")> _
        <ItemName("ReportField")> _
        Public Overloads Property Fields As ReportBaseFields

#End Region

#Region " Methods "

        Public Overloads Function ToOutput() As String
            Return Nothing
        End Function

        Public Overloads Function ToOutput(ByVal format As String) As String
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

End Namespace
