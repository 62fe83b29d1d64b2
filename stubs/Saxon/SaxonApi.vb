' Stand-in for Saxon.Api (the Saxon XQuery/XSLT processor for .NET), which no registry serves.
' A small replacement over System.Xml's XPath: the callers hold a Processor and its XQueryCompiler,
' load documents as XdmNode and keep results as XdmValue sequences. Queries are XPath 1.0
' expressions evaluated by XPathNavigator; XQuery beyond that is not understood.
Imports System.Xml
Imports System.Xml.XPath

Namespace Saxon.Api

    ''' <summary>A sequence of items (nodes or atomic values).</summary>
    Public Class XdmValue
        Implements IEnumerable(Of XdmItem)

        Private ReadOnly _items As New List(Of XdmItem)

        Protected Sub New()
        End Sub

        Public Sub New(items As IEnumerable(Of XdmItem))
            _items.AddRange(items)
        End Sub

        Public Overridable ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overridable Function GetEnumerator() As IEnumerator(Of XdmItem) Implements IEnumerable(Of XdmItem).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Overrides Function ToString() As String
            Return String.Join(" ", _items.Select(Function(i) i.ToString()))
        End Function
    End Class

    ''' <summary>One item: a node or an atomic value.</summary>
    Public MustInherit Class XdmItem
        Inherits XdmValue

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return 1
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator(Of XdmItem)
            Return DirectCast(New XdmItem() {Me}, IEnumerable(Of XdmItem)).GetEnumerator()
        End Function
    End Class

    Public Class XdmAtomicValue
        Inherits XdmItem

        Private ReadOnly _value As Object

        Public Sub New(value As Object)
            _value = value
        End Sub

        Public Function Value() As Object
            Return _value
        End Function

        Public Overrides Function ToString() As String
            Return Convert.ToString(_value, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>A node of a loaded document, over an XPathNavigator.</summary>
    Public Class XdmNode
        Inherits XdmItem

        Public Sub New(navigator As XPathNavigator)
            Me.Navigator = navigator
        End Sub

        Public ReadOnly Property Navigator As XPathNavigator

        Public ReadOnly Property StringValue As String
            Get
                Return Navigator.Value
            End Get
        End Property

        Public ReadOnly Property OuterXml As String
            Get
                Return Navigator.OuterXml
            End Get
        End Property

        Public Overrides Function ToString() As String
            If Navigator.NodeType = XPathNodeType.Root OrElse Navigator.NodeType = XPathNodeType.Element Then Return Navigator.OuterXml
            Return Navigator.Value
        End Function
    End Class

    ''' <summary>Builds documents and compilers that belong together.</summary>
    Public Class Processor

        Public Function NewDocumentBuilder() As DocumentBuilder
            Return New DocumentBuilder()
        End Function

        Public Function NewXQueryCompiler() As XQueryCompiler
            Return New XQueryCompiler()
        End Function

        Public Function NewXPathCompiler() As XPathCompiler
            Return New XPathCompiler()
        End Function
    End Class

    Public Class DocumentBuilder

        Public Function Build(reader As XmlReader) As XdmNode
            Return New XdmNode(New XPathDocument(reader).CreateNavigator())
        End Function

        Public Function Build(node As XmlNode) As XdmNode
            Return New XdmNode(node.CreateNavigator())
        End Function
    End Class

    Public Class XQueryCompiler

        Public Function Compile(query As String) As XQueryExecutable
            ' A query that uses syntax beyond XPath 1.0 fails here with System.Xml's
            ' XPathException, whereas Saxon would compile it as XQuery.
            Return New XQueryExecutable(XPathExpression.Compile(query))
        End Function
    End Class

    Public Class XQueryExecutable

        Private ReadOnly _expression As XPathExpression

        Friend Sub New(expression As XPathExpression)
            _expression = expression
        End Sub

        Public Function Load() As XQueryEvaluator
            Return New XQueryEvaluator(_expression)
        End Function
    End Class

    Public Class XQueryEvaluator

        Private ReadOnly _expression As XPathExpression

        Friend Sub New(expression As XPathExpression)
            _expression = expression
        End Sub

        Public Property ContextItem As XdmItem

        Public Function Evaluate() As XdmValue
            Return XPathSelector.Run(_expression, ContextItem)
        End Function

        ''' <summary>Evaluates the query and writes its result to the destination.</summary>
        Public Sub Run(destination As XmlDestination)
            destination.Write(Evaluate())
        End Sub
    End Class

    ''' <summary>Compiles XPath expressions (XPath 1.0 here).</summary>
    Public Class XPathCompiler

        ''' <summary>
        ''' BaseUri and XmlVersion are stored, but Compile never reads them. Saxon's XPathCompiler
        ''' uses the base URI to resolve relative URIs in the expression.
        ''' </summary>
        Public Property BaseUri As String
        Public Property XmlVersion As String

        Public Function Compile(source As String) As XPathExecutable
            Return New XPathExecutable(source)
        End Function
    End Class

    Public Class XPathExecutable

        Private ReadOnly _source As String

        Friend Sub New(source As String)
            _source = source
        End Sub

        Public Function Load() As XPathSelector
            Return New XPathSelector(_source)
        End Function
    End Class

    ''' <summary>Where a query's result goes: nodes are copied, atomic values written as text.</summary>
    Public MustInherit Class XmlDestination

        Friend MustOverride Sub Write(result As XdmValue)

        Protected Shared Sub WriteTo(result As XdmValue, writer As XmlWriter)
            For Each item As XdmItem In result
                Dim node As XdmNode = TryCast(item, XdmNode)
                If node IsNot Nothing Then
                    writer.WriteNode(node.Navigator, True)
                Else
                    writer.WriteString(item.ToString())
                End If
            Next
        End Sub
    End Class

    ''' <summary>Builds the result as a new DOM document.</summary>
    Public Class DomDestination
        Inherits XmlDestination

        Public Property XmlDocument As XmlDocument

        Friend Overrides Sub Write(result As XdmValue)
            XmlDocument = New XmlDocument()
            Using writer As XmlWriter = XmlDocument.CreateNavigator().AppendChild()
                ' A DOM document has one root: a result of several items (or of text) is held
                ' under one "sequence" element.
                Dim one As XdmNode = If(result.Count = 1, TryCast(result.First(), XdmNode), Nothing)
                If one Is Nothing Then writer.WriteStartElement("sequence")
                WriteTo(result, writer)
                If one Is Nothing Then writer.WriteEndElement()
            End Using
        End Sub
    End Class

    ''' <summary>Writes the result to an XmlWriter.</summary>
    Public Class TextWriterDestination
        Inherits XmlDestination

        Private ReadOnly _writer As XmlWriter

        Public Sub New(writer As XmlWriter)
            _writer = writer
        End Sub

        Friend Overrides Sub Write(result As XdmValue)
            WriteTo(result, _writer)
            _writer.Flush()
        End Sub
    End Class

    ''' <summary>Runs an XPath expression against a context node.</summary>
    Public Class XPathSelector

        Private ReadOnly _expression As XPathExpression

        Public Sub New(expression As String)
            _expression = XPathExpression.Compile(expression)
        End Sub

        Public Property ContextItem As XdmItem

        Public Function Evaluate() As XdmValue
            Return Run(_expression, ContextItem)
        End Function

        Friend Shared Function Run(expression As XPathExpression, context As XdmItem) As XdmValue
            Dim node As XdmNode = TryCast(context, XdmNode)
            ' Any context that is not a node throws here, including Nothing. This happens even for
            ' an expression such as 1+1 that needs no context, which Saxon evaluates without one.
            If node Is Nothing Then Throw New InvalidOperationException("The query needs a context node.")
            Dim result As Object = node.Navigator.Evaluate(expression)
            Dim iterator As XPathNodeIterator = TryCast(result, XPathNodeIterator)
            ' XPath 1.0 gives numbers as Double. So count(//a) over three elements yields one
            ' atomic value holding 3.0, written "3", where Saxon gives an xs:integer.
            If iterator Is Nothing Then Return New XdmValue(New XdmItem() {New XdmAtomicValue(result)})
            Dim items As New List(Of XdmItem)
            While iterator.MoveNext()
                items.Add(New XdmNode(iterator.Current.Clone()))
            End While
            Return New XdmValue(items)
        End Function
    End Class

End Namespace
