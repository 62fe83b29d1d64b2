' Wraps the Saxon API to run XQuery and evaluate XPath over System.Xml nodes or XML text. An
' instance compiles one XQuery with Load or LoadFromFile and keeps the Processor and evaluator in
' fields, and later builds each context document with that same Processor; before any load, Run
' and Evaluate pass the input through. The shared methods build a fresh Processor, compiler and
' document on every call and keep nothing between calls. The Evaluate methods report the result's
' item count through an optional ByRef argument.
Imports Saxon.Api
Imports System.ComponentModel
Imports System.Xml

<LicenseProvider(GetType(LicenseProviderGeneralPublicV3))>
Public Class XQueryProcessor

    ''' <summary>
    ''' Cap and Eval are set together by each load; Eval stays Nothing until a load, which the run
    ''' methods treat as having no query.
    ''' </summary>
    Private Cap As Processor
    Private Comp As XQueryCompiler
    Private Eval As XQueryEvaluator
    Private Sel As XPathSelector

    Shared Sub New()
        LicenseManager.Validate(GetType(XQueryProcessor))
        XQueryEngine = XQueryEngines.Default
    End Sub

#Region " Properties "

    Public Enum XQueryEngines
        [Default] = 0
        Saxon_HE = 1
    End Enum

    Public Shared Property XQueryEngine As XQueryEngines

#End Region

#Region " Loading methods "

    Public Sub Load(ByVal Query As String)
        Me.Load(Query, Nothing, Nothing)
        Return
    End Sub

    Public Sub Load(ByVal Query As String, ByVal BaseURI As String, ByVal XslVersion As String)

        If (XslVersion Is Nothing) Then
            XslVersion = "1.0"
        End If

        ' A new Processor and compiler replace any earlier ones, so loading again discards the
        ' previous query; compile errors surface as exceptions from Compile.
        Me.Cap = New Processor
        Me.Comp = Me.Cap.NewXQueryCompiler()
        Me.Eval = Me.Comp.Compile(Query).Load()

        Return
    End Sub

    Public Sub LoadFromFile(ByVal Filename As String)
        ' A Nothing file name leaves the current query in place; otherwise the whole file is read
        ' as text and compiled as Load does.
        If (Filename Is Nothing) Then
            Return
        End If

        Me.Cap = New Processor
        Me.Comp = Me.Cap.NewXQueryCompiler()

        Me.Eval = Me.Comp.Compile(System.IO.File.ReadAllText(Filename)).Load()

        Return
    End Sub

#End Region

#Region " Instance Methods - XQuery Transformation "

    Public Function Run(ByVal Input As XmlNode) As XmlNode
        If (Me.Eval Is Nothing) Then
            Return Input
        End If

        ' The input is built into a Saxon tree that becomes the context item, so '.' and relative
        ' paths in the query start at it.
        Me.Eval.ContextItem = Me.Cap.NewDocumentBuilder().Build(Input)

        Dim Dest As New DomDestination()
        Me.Eval.Run(Dest)

        Return Dest.XmlDocument
    End Function

    Public Function Evaluate(ByVal Input As XmlNode,
                             Optional ByRef ResultSizeOf As Integer = Nothing) As String

        ' With no loaded query the input's own markup is returned, so Input must not be Nothing
        ' here.
        If (Me.Eval Is Nothing) Then
            Return Input.OuterXml
        End If

        Me.Eval.ContextItem = Me.Cap.NewDocumentBuilder().Build(Input)

        Dim Sout As XdmValue = Me.Eval.Evaluate()
        ' An optional Integer defaults to 0 and Nothing compares as 0, so the count is written
        ' only when the caller passes 0 or omits it: a three-item result sets 3, while a caller
        ' passing 5 keeps 5.
        If (ResultSizeOf = Nothing) Then
            ResultSizeOf = Sout.Count
        End If

        Return Sout.ToString
    End Function

    Public Sub Run(ByVal Input As XmlNode, ByVal Output As XmlWriter)
        ' With no loaded query the input node is written to Output as it is.
        If (Me.Eval Is Nothing) Then
            Input.WriteTo(Output)
            Return
        End If

        Dim Bui As XdmNode = Me.Cap.NewDocumentBuilder().Build(Input)
        Me.Eval.ContextItem = Bui

        Me.Eval.Run(New TextWriterDestination(Output))
        Return
    End Sub

#End Region

#Region " Shared Methods - XPath Evaluation "

    Public Shared Function Evaluate(ByVal XQuery As String,
                                    ByVal Input As XmlNode,
                                    Optional ByRef ResultSizeOf As Integer = Nothing) As String
        ' Although the parameter is named XQuery, it is passed on as XPath and compiled by Saxon's
        ' XPath compiler in the overload below.
        Return XQueryProcessor.Evaluate(XPath:=XQuery,
                                        Input:=Input,
                                        BaseURI:=Nothing,
                                        XslVersion:=Nothing,
                                        ResultSizeOf:=ResultSizeOf)
    End Function

    Public Shared Function Evaluate(ByVal XPath As String,
                                    ByVal Input As XmlNode,
                                    ByVal BaseURI As String,
                                    ByVal XslVersion As String,
                                    Optional ByRef ResultSizeOf As Integer = Nothing) As String

        ' An unset version becomes '1.0' and is given to the compiler as its XmlVersion.
        If (XslVersion Is Nothing) Then
            XslVersion = "1.0"
        End If

        Dim Cap As Processor = New Processor
        Dim Comp As XPathCompiler = Cap.NewXPathCompiler
        Dim Bui As XdmNode = Cap.NewDocumentBuilder().Build(Input)

        Comp.BaseUri = BaseURI
        Comp.XmlVersion = XslVersion

        ' The loaded selector takes the input document as its context item; Evaluate returns the
        ' whole result sequence, whose ToString is returned.
        Dim Eval As XPathSelector = Comp.Compile(XPath).Load()
        Eval.ContextItem = Bui

        Dim Sout As XdmValue = Eval.Evaluate()
        If (ResultSizeOf = Nothing) Then
            ResultSizeOf = Sout.Count
        End If

        Return Sout.ToString
    End Function

    Public Shared Function Run(ByVal XQuery As String, ByVal Input As XmlNode) As XmlNode
        Return XQueryProcessor.Run(XQuery:=XQuery,
                                   Input:=Input,
                                   BaseURI:=Nothing,
                                   XslVersion:=Nothing)
    End Function

    Public Shared Function Run(ByVal XQuery As String, ByVal Input As XmlNode, ByVal BaseURI As String, ByVal XslVersion As String) As XmlNode
        If (XslVersion Is Nothing) Then
            XslVersion = "1.0"
        End If

        ' Each call compiles the query anew with its own Processor, whereas a loaded instance
        ' keeps its compiled evaluator.
        Dim Cap As Processor = New Processor
        Dim Comp As XQueryCompiler = Cap.NewXQueryCompiler()

        Dim Bui As XdmNode = Cap.NewDocumentBuilder().Build(Input)
        Dim Eval As XQueryEvaluator = Comp.Compile(XQuery).Load()
        Eval.ContextItem = Bui

        Dim Dest As New DomDestination()
        Eval.Run(Dest)

        Return Dest.XmlDocument
    End Function

    Public Shared Sub Run(ByVal XQuery As String, ByVal Input As XmlNode, ByVal Output As XmlWriter)
        Dim Cap As Processor = New Processor
        Dim Comp As XQueryCompiler = Cap.NewXQueryCompiler()

        Dim Bui As XdmNode = Cap.NewDocumentBuilder().Build(Input)
        Dim Eval As XQueryEvaluator = Comp.Compile(XQuery).Load()
        Eval.ContextItem = Bui

        Eval.Run(New TextWriterDestination(Output))
        Return
    End Sub

    Public Shared Function Evaluate(ByVal XPath As String,
                                    ByVal Input As String,
                                    Optional ByRef ResultSizeOf As Integer = Nothing) As String
        Return XQueryProcessor.Evaluate(XPath:=XPath,
                                        Input:=Input,
                                        BaseURI:=Nothing,
                                        XslVersion:=Nothing,
                                        ResultSizeOf:=ResultSizeOf)
    End Function

    Public Shared Function Evaluate(ByVal XPath As String,
                                    ByVal Input As String,
                                    ByVal BaseURI As String,
                                    ByVal XslVersion As String,
                                    Optional ByRef ResultSizeOf As Integer = Nothing) As String

        If (XslVersion Is Nothing) Then
            XslVersion = "1.0"
        End If

        Dim Cap As Processor = New Processor
        Dim Comp As XPathCompiler = Cap.NewXPathCompiler
        ' The text is parsed through an XmlReader, so Input must be well-formed XML, or parsing
        ' throws.
        Dim Bui As XdmNode = Cap.NewDocumentBuilder().Build(XmlReader.Create(New System.IO.StringReader(Input)))

        Comp.BaseUri = BaseURI
        Comp.XmlVersion = XslVersion

        Dim Eval As XPathSelector = Comp.Compile(XPath).Load()
        Eval.ContextItem = Bui

        Dim Sout As XdmValue = Eval.Evaluate()
        If (ResultSizeOf = Nothing) Then
            ResultSizeOf = Sout.Count
        End If

        Return Sout.ToString
    End Function

    Public Shared Function Run(ByVal XQuery As String, ByVal Input As String) As String
        Return XQueryProcessor.Run(XQuery:=XQuery,
                                   Input:=Input,
                                   BaseURI:=Nothing, XslVersion:=Nothing)
    End Function

    ''' <summary>
    ''' Unlike the XmlNode overloads, this string form returns the result sequence's text through
    ''' ToString rather than a DOM document.
    ''' </summary>
    Public Shared Function Run(ByVal XQuery As String, ByVal Input As String, ByVal BaseURI As String, ByVal XslVersion As String) As String
        If (XslVersion Is Nothing) Then
            XslVersion = "1.0"
        End If

        Dim Cap As Processor = New Processor
        Dim Comp As XQueryCompiler = Cap.NewXQueryCompiler()

        Dim Bui As XdmNode = Cap.NewDocumentBuilder().Build(XmlReader.Create(New System.IO.StringReader(Input)))
        Dim Eval As XQueryEvaluator = Comp.Compile(XQuery).Load()
        Eval.ContextItem = Bui

        Dim Sout As XdmValue = Eval.Evaluate()

        Return Sout.ToString
    End Function

#End Region

End Class
