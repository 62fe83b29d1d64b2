' Runs XQuery over XML input using Saxon.Api types, through both an instance workflow and shared
' one-call helpers. An instance keeps a processor, compiler, evaluator and selector across calls.
' Load overloads take a query string, a directory with query code and a primary query name, or a
' file path. Run returns an XmlNode or writes to an XmlWriter, and Evaluate returns a string with
' an optional row count. The shared overloads take the query and the input together, with a shared
' XQueryEngine setting that starts at Default.
Imports Saxon.Api
Imports System.Xml

Namespace DataReportEngine
Public Class XQueryProcessor

    ''' <summary>
    ''' The shared constructor runs once before the type is first used. Because XQueryEngine is
    ''' shared, its value applies to every instance.
    ''' </summary>
    Shared Sub New()
        XQueryEngine = XQueryEngines.Default
    End Sub

    ''' <summary>
    ''' Default is 0, so an uninitialised XQueryEngines variable already equals Default.
    ''' </summary>
    Enum XQueryEngines
        [Default] = 0
        Saxon_HE = 1
    End Enum

    Private processor As Saxon.Api.Processor
    Private compiler As Saxon.Api.XQueryCompiler
    Private evaluator As Saxon.Api.XQueryEvaluator
    Private selector As Saxon.Api.XPathSelector


    Public Shared Property XQueryEngine As XQueryEngines

    Public Sub New()
    End Sub

    Public Sub Load(ByVal Query As String)
    End Sub
    Public Sub Load(ByVal Directory As String, ByVal QueryCode As String, ByVal PrimaryQuery As String)
    End Sub
    Public Sub LoadFromFile(ByVal Path As String)
    End Sub

    Public Function Run(ByVal xmlsource As XmlNode) As XmlNode
        Return Nothing
    End Function

    ''' <summary>
    ''' RowCount is Optional ByRef, so callers may omit it or pass a variable to receive the count.
    ''' </summary>
    Public Function Evaluate(ByVal xmlsource As XmlNode, Optional ByRef RowCount As Integer = 0) As String
        Return Nothing
    End Function

    Public Sub Run(ByVal xmlsource As XmlNode, ByVal writer As XmlWriter)
    End Sub

    Public Shared Function Evaluate(ByVal Query As String, ByVal InputData As XmlNode, Optional ByRef RowCount As Integer = 0) As String
        Return Nothing
    End Function

    Public Shared Function Evaluate(ByVal Query As String, ByVal InputData As XmlNode, ByVal LocalDirectory As String, ByVal PrimaryQuery As String, Optional ByRef RowCount As Integer = 0) As String
        Return Nothing
    End Function

    Public Shared Function Run(ByVal Query As String, ByVal InputData As XmlNode) As XmlNode
        Return Nothing
    End Function
    Public Shared Function Run(ByVal Query As String, ByVal InputData As XmlNode, ByVal LocalDirectory As String, ByVal PrimaryQuery As String) As XmlNode
        Return Nothing
    End Function
    ''' <summary>
    ''' Sends output to the supplied XmlWriter instead of returning a node.
    ''' </summary>
    Public Shared Sub Run(ByVal Query As String, ByVal InputData As XmlNode, ByVal writer As XmlWriter)
    End Sub

    ''' <summary>
    ''' From here on, the overloads accept the input XML as a string rather than an XmlNode. The Run
    ''' variants in this group return a String.
    ''' </summary>
    Public Shared Function Evaluate(ByVal Query As String, ByVal InputData As String, Optional ByRef RowCount As Integer = 0) As String
        Return Nothing
    End Function

    Public Shared Function Evaluate(ByVal Query As String, ByVal InputData As String, ByVal LocalDirectory As String, ByVal PrimaryQuery As String, Optional ByRef RowCount As Integer = 0) As String
        Return Nothing
    End Function

    Public Shared Function Run(ByVal Query As String, ByVal InputData As String) As String
        Return Nothing
    End Function
    Public Shared Function Run(ByVal Query As String, ByVal InputData As String, ByVal LocalDirectory As String, ByVal PrimaryQuery As String) As String
        Return Nothing
    End Function

End Class
End Namespace
