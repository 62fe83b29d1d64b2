' Applies an XSLT stylesheet held in a string to XML held in another string, and returns the
' output as text. Both strings live in properties, which the two-argument constructor sets and
' Clear empties. Transform reads them on every run, so Xslt and Input must be set before it is
' called.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace UtilityLibrary
    Public Class XSLTransformer
        Private _Input As String
        Public Sub New()

        End Sub
        Public Sub New(ByVal s As String, ByVal x As String)
            Me.Input = s
            Me.Xslt = x
        End Sub
        Public Sub Clear()
            Me.Input = ""
            Me.Xslt = ""
        End Sub

        Public Property Input As String
            Get
                Return _Input
            End Get
            Set(ByVal value As String)
                _Input = value
            End Set
        End Property
        Private _Xslt As String
        Public Property Xslt As String
            Get
                Return _Xslt
            End Get
            Set(ByVal value As String)
                _Xslt = value
            End Set
        End Property
        ''' <summary>
        ''' Compiles Xslt, parses Input, runs the transform into a StringWriter and returns the
        ''' collected text. No XsltArgumentList is passed, so the stylesheet gets no parameters or
        ''' extension objects.
        ''' </summary>
        Public Function Transform() As String
            Dim s As String = ""
            Dim xsltTransform As Xsl.XslCompiledTransform = New XslCompiledTransform
            Dim sr0 As IO.StringReader = New IO.StringReader(Me.Xslt)
            Dim xrd0 As XmlTextReader = New XmlTextReader(sr0)
            ' With no resolver, outside resources referenced in the stylesheet text are not
            ' fetched while it is read.
            xrd0.XmlResolver = Nothing
            ' The stylesheet is read whole first, so malformed XML ends in its own XmlException (with line
            ' and position) before the XSLT compiler sees it.
            xsltTransform.Load(New XPathDocument(xrd0))
            Dim settings As XmlReaderSettings = New XmlReaderSettings()
            ' Fragment conformance lets Input hold several top-level elements or bare text instead
            ' of a single-rooted document.
            settings.ConformanceLevel = ConformanceLevel.Fragment
            Dim sr1 As IO.StringReader = New IO.StringReader(Me.Input)
            Dim XNavigator As XPathNavigator = New XPathDocument(XmlReader.Create(sr1, settings)).CreateNavigator()
            Dim sw As New IO.StringWriter()
            xsltTransform.Transform(XNavigator, Nothing, sw)
            s = sw.GetStringBuilder.ToString

            sr0.Dispose()
            sr1.Dispose()
            xrd0.Dispose()
            settings = Nothing
            xsltTransform = Nothing
            Return s
        End Function
    End Class
End Namespace
