Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace DataAssetEngine.DataConvertor

#Region " CSV Class "

	''' <summary>
	''' Static helpers that turn delimited text into the XML a DataTable writes. The shared state is
	''' set once, in the shared constructor.
	''' </summary>
	Public NotInheritable Class CSV

		Private Shared RegexStartingQuotes As Regex
		Private Shared RegexEndingQuotes As Regex

		Private Shared RegexStartingQuotesNoSeparator As Regex
		Private Shared RegexEndingQuotesNoSeparator As Regex

		' The Excluded characters for Tags
		Private Shared _xmlPatternStrings As String()
		Private Shared _xmlPatternSeparator As Char
		Private Shared _xmlPatternQuotes As Char

		Public Const DefaultSeparator As Char = ","c

		Public Const DefaultTextQualifier As Char = """"c

		''' <summary>
		''' Runs once, before the first use of any shared member, so the patterns and the default
		''' separator and qualifier are set for every call.
		''' </summary>
		Shared Sub New()
			' ^"
			RegexStartingQuotes = New Regex("^""", RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)

			' ;"$
			RegexEndingQuotes = New Regex(";""$", RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)

			' ^;"
			RegexStartingQuotesNoSeparator = New Regex("^;""", RegexOptions.IgnoreCase)

			' ;"$
			RegexEndingQuotesNoSeparator = New Regex(";""$", RegexOptions.IgnoreCase)

			' Set the Default Separator
			_xmlPatternSeparator = DefaultSeparator

			' Set the Default Quotes
			_xmlPatternQuotes = DefaultTextQualifier
		End Sub

		Public Sub New()
			MyBase.New()
		End Sub

		''' <summary>
		''' Parses the delimited text into a DataTable and returns that table as written by
		''' DataTable.WriteXml. The result is an empty string when the import yields no table. The
		''' table is disposed on every path, including when an exception is raised.
		''' </summary>
		Public Shared Function CSVToXML(ByVal csv As String, Optional ByVal dataFormat As Boolean = True) As String
			Dim dt As DataTable = Nothing
			Dim sw As StringWriter
			Dim xtw As XmlTextWriter

			Try
				dt = Nothing

				sw = New StringWriter
				xtw = New XmlTextWriter(sw)

				DelimitedFileImporter.ReadAll(csv, dt, Nothing, Nothing)

				If (dt IsNot Nothing) Then
					dt.WriteXml(xtw)
				End If

				Return sw.ToString()
			Catch ex As Exception
				Throw ex
			Finally
				If (dt IsNot Nothing) Then
					dt.Dispose()
					dt = Nothing
				End If
			End Try
		End Function

	End Class

#End Region

#Region " JSon Class "

	Public NotInheritable Class JSon

		Private Sub New()
			MyBase.New()
		End Sub

		''' <summary>
		''' Pretty-prints JSON one character at a time. An opening bracket or a comma starts a new
		''' line indented four spaces per level, and a closing bracket goes on its own line one
		''' level out. Brackets, colons and commas between double quotes are copied as they are.
		''' Example: {"a":1} becomes "{", then four spaces and "a": 1, then "}".
		''' </summary>
		Public Shared Function Indent([string] As String) As String
			Dim indentLevel As Int32 = 0
			Dim quoted = False
			Dim sb = New StringBuilder()
			For i = 0 To [string].Length - 1
				Dim ch As Char = [string].Chars(i)
				Select Case ch
					Case "{"c, "["c
						sb.Append(ch)
						If Not quoted Then
							sb.AppendLine()
							' Increment returns the new level, which is always the larger
							' argument, so the indent is the new depth times four.
							sb.Append(New String(" "c, System.Math.Max(System.Threading.Interlocked.Increment(indentLevel), indentLevel - 1) * 4))
						End If
					Case "}"c, "]"c
						If Not quoted Then
							sb.AppendLine()
							' Clamping at zero keeps an extra closing bracket from asking for a
							' negative string length.
							sb.Append(New String(" "c, System.Math.Max(System.Threading.Interlocked.Decrement(indentLevel), 0) * 4))
						End If
						sb.Append(ch)
					Case """"c
						sb.Append(ch)
						quoted = Not quoted
					Case ":"c
						sb.Append(ch)
						If Not quoted Then
							sb.Append(" "c)
						End If
					Case ","c
						sb.Append(ch)
						If Not quoted Then
							sb.AppendLine()
							sb.Append(New String(" "c, System.Math.Max(indentLevel, 0) * 4))
						End If
					Case Else
						sb.Append(ch)
				End Select
			Next
			Return sb.ToString()
		End Function

		''' <summary>
		''' XmlToJSON: This function creats JSON structure from XmlDocument, it uses a set of rules that can be seen below.
		'''  The set of rules are:
		'''  1. XmlAttributes are prepended with an @ symbol.
		'''  2. Json StringNames are in the format of nodename; multiple nodes of the same name are grouped into an array.
		'''  3. Leaf Nodes are assigned direct to their holding parent node
		'''  4. Root node is an unnamed object appended to the parent node
		'''  5. All other Nodes are added as objects appended to their parents
		'''  
		''' USAGE:  
		'''    Dim xmlDocument As New XmlDocument()
		'''    xmlDocument.LoadXml(xmlString)
		''' 
		'''    Dim jsonString As String = JSon.XmlToJSON(xmlDocument)
		''' 
		''' </summary>
		''' <param name="xmlString"></param>
		Public Shared Function XmlToJSON(ByVal xmlString As String) As String
			Dim xmlDoc = New XmlDocument()
			xmlDoc.LoadXml(xmlString)
			Return XmlToJSON(xmlDoc)
		End Function

		''' <summary>
		'''  IEnumerates the child nodes of the given recursively building the output string.
		''' </summary>
		''' <param name="input"></param>
		Public Shared Function XmlToJSON(ByVal input As XmlDocument) As String
			' Recursively traverse all child nodes starting with the root (no name since its meaningless)
			Dim jsonOutput = New StringBuilder("")
			' Wraps all top-level nodes in one unnamed object. Only elements write anything, so
			' the XML declaration and top-level comments add nothing.
			jsonOutput.Append("{")
			For Each c As XmlNode In input.ChildNodes
				XmlToJSONnode(c, jsonOutput, False)
			Next c
			' Each node ends with ", ", so the last one is cut before the object closes.
			If jsonOutput.ToString().EndsWith(", ") Then jsonOutput.Length -= 2
			jsonOutput.Append(("}"))

			' Beautify the JSON structure into a easily readable string
			Return JSon.Indent(jsonOutput.ToString())
		End Function

		''' <summary>
		'''   Recursive function to handle each hierarchy node of the xmlDocument, adding them to the stringBuilder.
		''' </summary>
		''' <param name="nodeObject"></param>
		''' <param name="builder"></param>
		''' <param name="isArray"></param>
		Private Shared Sub XmlToJSONnode(ByVal nodeObject As Object, ByVal builder As Object, ByVal isArray As Boolean)
			Dim node As XmlNode = DirectCast(nodeObject, XmlNode)
			Dim output As StringBuilder = DirectCast(builder, StringBuilder)

			' Only elements are converted. Their text is read through InnerText, and other node
			' types are dropped.
			If node.NodeType <> XmlNodeType.Element Then Return

			' Check if its an array (no name, just a comma seperated list of items in []) e.g. ["elem1", "elem2", ...]
			' This is signified by any number of elements with the same name.
			Dim isLeafNode As Boolean = Not node.HasChildNodes OrElse Not node.ChildNodes.Cast(Of XmlNode)().Any(Function(t) t.NodeType <> XmlNodeType.Text)
			' Child elements are bucketed by name. The SortedList orders keys with the default
			' string comparer, so keys come out in sorted order, not document order. Same-name
			' siblings merge into one array even when they are not adjacent.
			Dim xmlChildNodeCounts As New SortedList(Of String, Object)()
			For Each element As XmlNode In node.ChildNodes
				If element.NodeType = XmlNodeType.Element Then
					If Not xmlChildNodeCounts.ContainsKey(element.Name) Then
						xmlChildNodeCounts.Add(element.Name, New List(Of XmlNode)())
					End If
					DirectCast(xmlChildNodeCounts(element.Name), List(Of XmlNode)).Add(element)
				End If
			Next element

			' Represents the json key for this node to be used later.
			Dim keyName As String = GetJsonName(node)
			' Array items are written without a key, because AddChildNodes has already written the
			' shared key once.
			If Not isArray Then
				output.Append("""" & keyName & """: ")
			End If

			AppendNode(xmlChildNodeCounts, node, output, isLeafNode)
			output.Append(", ")
		End Sub

		''' <summary>
		''' This function add the child nodes to the stringBuilder. This includes logic whether the child nodes should be included as an array of values.
		''' </summary>
		''' <param name="childNodeNames"></param>
		''' <param name="nodeObject"></param>
		''' <param name="builder"></param>
		Private Shared Sub AddChildNodes(ByVal childNodeNames As SortedList(Of String, Object), ByVal nodeObject As Object, ByVal builder As Object)
			Dim output As StringBuilder = DirectCast(builder, StringBuilder)

			For Each childNodeName As KeyValuePair(Of String, Object) In childNodeNames
				Dim childNodes As List(Of XmlNode) = DirectCast(childNodeName.Value, List(Of XmlNode))
				' A single child becomes a plain property. Two or more children with the same name
				' become one array keyed by the first child's name.
				If childNodes.Count = 1 Then
					XmlToJSONnode(childNodes(0), output, False)
				Else
					output.Append("""" & GetJsonName(childNodes(0)) & """: [")
					For Each childNode As XmlNode In childNodes
						XmlToJSONnode(childNode, output, True)
					Next childNode
					' Cuts the separator after the last item, then ends with "], " so the parent
					' can keep appending.
					If output.ToString().EndsWith(", ") Then output.Length -= 2
					output.Append("], ")
				End If
			Next childNodeName
		End Sub

		''' <summary>This function adds the value of a node, its attributes and its child nodes to the stringBuilder.</summary>
		''' <param name="childNodeNames"></param>
		''' <param name="nodeObject"></param>
		''' <param name="builder"></param>
		''' <param name="isLeafNode"></param>
		Private Shared Sub AppendNode(ByVal childNodeNames As Object, ByVal nodeObject As Object, ByVal builder As Object, ByVal isLeafNode As Boolean)
			Dim node As XmlNode = DirectCast(nodeObject, XmlNode)
			Dim output As StringBuilder = DirectCast(builder, StringBuilder)

			' Check if this node is a multiple name node type
			Dim xmlAttributes As XmlAttributeCollection = If(node.Attributes Is Nothing OrElse node.Attributes.Count <= 0, Nothing, node.Attributes)

			' Leaf Nodes are assigned direct to their holding parent node
			If isLeafNode AndAlso xmlAttributes Is Nothing Then
				' Backslashes are escaped before quotes so the backslashes added for quotes are
				' not doubled. Example: a"b\c becomes "a\"b\\c".
				output.Append("""" & node.InnerText.Replace("\", "\\").Replace("""", "\""") & """")
				Return
			End If

			output.Append("{")
			If xmlAttributes IsNot Nothing Then
				For Each attribute As XmlAttribute In xmlAttributes
					output.Append("""" & GetJsonName(attribute) & """: """ & attribute.Value.Replace("\", "\\").Replace("""", "\""") & """, ")
				Next attribute
			End If
			' Text of an element that also has attributes goes under "#text". An empty element
			' with attributes gets no "#text" key.
			If isLeafNode AndAlso node.HasChildNodes Then
				output.Append("""#text"": """ & node.InnerText.Replace("\", "\\").Replace("""", "\""") & """, ")
			End If
			AddChildNodes(DirectCast(childNodeNames, SortedList(Of String, Object)), node, output)
			' An element with no attributes and no child elements ends up as {}.
			If output.ToString().EndsWith(", ") Then output.Length -= 2
			output.Append("}")
		End Sub

		''' <summary>This function checks and encodes the Attribute for the json notation; it adds @ symbol to specify its xml attribute in json notation.</summary>
		''' <param name="nodeObject"></param>
		''' <returns></returns>
		Private Shared Function GetJsonName(ByVal nodeObject As Object) As String
			Dim node As XmlNode = DirectCast(nodeObject, XmlNode)
			' Attributes get an @ prefix. Names keep any namespace prefix, e.g. ns:item.
			Return If(node.NodeType = XmlNodeType.Attribute, "@" & node.Name, node.Name)
		End Function

		Public Shared Function JsonToXmlString(ByVal jsonString As String) As String
			Return JSonToXML(jsonString, True)
		End Function

		''' <summary>
		''' Converts a JSon String into XML
		''' </summary>
		''' <param name="jsonString">Json String to Convert</param>
		''' <param name="formatXml">IEnumeratewhether or not to format the XML at the end</param>
		''' <returns></returns>
		Public Shared Function JSonToXML(ByVal jsonString As String, ByVal formatXml As Boolean) As String
			Return JSonToXML(jsonString).OuterXml.ToString()
		End Function

		''' <summary>
		''' Converts a JSon String into XmlDocument
		''' </summary>
		''' <param name="jsonString">Json String to Convert</param>
		Public Shared Function JSonToXML(ByVal jsonString As String) As XmlDocument
			' Parsing first makes malformed JSON fail here with a JsonReaderException, before any
			' XML is built.
			Dim j As JToken = JToken.Parse(jsonString)
			' No root element name is passed, so the JSON must be an object with exactly one
			' top-level property. That property becomes the XML root; any other shape throws.
			Dim xmlText As String = JsonConvert.DeserializeXNode(j.ToString()).ToString()
			' The XML text is loaded again so callers get an XmlDocument rather than an XNode.
			Dim doc As New XmlDocument()
			doc.LoadXml(xmlText)

			Return doc
		End Function

		''' <summary>
		''' Process Json to >> Xml string using given format.
		''' </summary>
		''' <param name="xmlString">Xml string for conversion.</param>
		''' <param name="tag">Tag for child collection item tag.</param>
		''' <param name="isAttbr">Flag to check if Xml values belongs to Xml attributes</param>
		''' <returns>returns Xml string in JSon Format</returns>
		Public Shared Function GetXMLData(ByVal xmlString As String, Optional ByVal tag As String = "root", Optional ByVal isAttbr As Boolean = False) As String
			Dim xmlData As String = ""

			If xmlString = "" Then
				' empty xml data
				Return xmlData
			End If
		End Function

		''' <summary>
		''' Process xml to >> Json formatted datamodel.
		''' </summary>
		''' <param name="xmlData">Xml data.</param>
		''' <returns>returns xml string in Json Format</returns>
		Public Shared Function GetJsonData(ByVal xmlData As String) As String
			Dim finalJson As String = ""

			Return finalJson
		End Function
	End Class
#End Region

#Region " HTML Class "

	Public NotInheritable Class HTML

		Public Sub New()
			MyBase.New()
		End Sub

		''' <param name="htmlText">String HTML Document</param>
		Public Shared Function HTMLToXML(ByVal htmlText As String) As String
			' A Nothing input gives the output of an empty document instead of an exception.
			Dim document As New HtmlAgilityPack.HtmlDocument()
			If htmlText IsNot Nothing Then
				document.LoadHtml(htmlText)
			End If
			Return HTMLToXML(document)
		End Function

		Public Shared Function HTMLToXML(ByVal document As HtmlAgilityPack.HtmlDocument) As String
			' This changes the caller's document, so later saves of the same object also produce
			' XML.
			document.OptionOutputAsXml = True

			Using writer As New StringWriter()
				document.Save(writer)
				Return writer.ToString()
			End Using
		End Function

		Public Shared Sub RemoveXMLAttributes(ByVal document As HtmlAgilityPack.HtmlDocument)
		End Sub

	End Class
#End Region

End Namespace
