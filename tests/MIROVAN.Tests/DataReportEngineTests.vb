Imports System.Xml
Imports System.Xml.XPath
Imports MIROVAN.DataReportEngine

Public Class DataReportEngineTests
    Inherits LicensedTest

    Private Shared Function ReportData() As XPathNavigator
        Dim doc As New XmlDocument()
        doc.LoadXml("<report><row region=""North""><amount>15</amount></row><row region=""South""><amount>3</amount></row></report>")
        Return doc.CreateNavigator()
    End Function

    ''' <summary>
    ''' A report field read from the report's XML data: a node-set yields its first node's
    ''' inner XML.
    ''' </summary>
    <Fact>
    Public Sub XPathEvaluate_ReadsFieldOfSelectedDataRow()
        Dim result As String = XPath.Evaluate(XPathExpression.Compile("/report/row[@region='South']"), ReportData())
        Assert.Equal("<amount>3</amount>", result)
    End Sub

    ''' <summary>
    ''' An expression with a scalar result comes back as its text; an empty node-set as "".
    ''' </summary>
    <Fact>
    Public Sub XPathEvaluate_GivesScalarTextAndEmptyForNoMatch()
        Assert.Equal("2", XPath.Evaluate(XPathExpression.Compile("count(/report/row)"), ReportData()))
        Assert.Equal("", XPath.Evaluate(XPathExpression.Compile("/report/row[@region='East']"), ReportData()))
    End Sub

End Class
