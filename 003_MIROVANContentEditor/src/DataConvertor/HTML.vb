' Rewrites an HTML Agility Pack document into the editor's own markup and returns the root node's
' outer HTML. The string overload parses the text through HTMLParser and hands the tree to the
' document overload. That overload runs a fixed sequence of passes over one shared tree: attribute
' filtering and align-to-style mapping, strong/em renaming, heading renaming, span de-duplication,
' and replacing empty block tags with placeholder spans. It then marks and relocates "removeNode"
' markers and finally renames leftover markers, br and font tags. Each pass re-queries the tree
' with XPath and walks its matches from last to first, so later passes see the renames made by
' earlier ones.
Imports MIROVAN.DrawingLibrary
Imports System.Drawing.Drawing2D
Imports HtmlAgilityPack
Imports System.ComponentModel

Namespace DataConvertor
<LicenseProvider(GetType(MIROVAN.ContentEditor.LCore.LicenseVerifier))> _
Public NotInheritable Class HTML

    ''' <summary>
    ''' Runs once before HTML is first used; if LicenseManager.Validate throws, the type cannot
    ''' initialise and every call into it fails.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(HTML))
    End Sub

    ''' <summary>
    ''' Checks the text with Arguments.ValidateNotNullAndEmpty under the label "HTML", parses it
    ''' with HTMLParser.Parse and returns the document overload's result, so both entry points give
    ''' the same output for the same tree.
    ''' </summary>
    Public Shared Function HTMLToXML(ByVal sHTML As String) As String

        Dim oXHTML As HtmlAgilityPack.HtmlDocument = Nothing
        Arguments.ValidateNotNullAndEmpty(sHTML, "HTML")

        oXHTML = MIROVAN.ContentEditor.DataConvertor.HTMLParser.Parse(sHTML)

        Return HTMLToXML(oXHTML)

    End Function

    ''' <summary>
    ''' Mutates oDoc in place and returns its DocumentNode.OuterHtml, so a caller holding the
    ''' document sees the rewritten tree afterwards. The passes must keep their order because later
    ''' queries depend on names set earlier, such as the "removeNode" markers.
    ''' </summary>
    Public Shared Function HTMLToXML(ByVal oDoc As HtmlAgilityPack.HtmlDocument) As String

        Dim oNode As HtmlAgilityPack.HtmlNode
        Dim oAttr As HtmlAgilityPack.HtmlAttribute

        Dim sReplaceValue As String
        Dim oNodeCollection As HtmlAgilityPack.HtmlNodeCollection
        Dim oNodeHeaders As HtmlAgilityPack.HtmlNodeCollection = Nothing
        Dim sValue As String

        Dim oBody As HtmlAgilityPack.HtmlNode

        oBody = oDoc.DocumentNode


        ' A failing query is swallowed, which leaves oNodeCollection as Nothing, and both
        ' attribute passes that use it are then skipped.
        Try
            oNodeCollection = oBody.SelectNodes("//@*")

        Catch ex As System.Exception

        End Try

        Dim oElementNode As HtmlAgilityPack.HtmlNode
        Dim oElementNodeCollection As HtmlAgilityPack.HtmlNodeCollection

        Dim sTagName As String
        Dim i As Integer

        If Not oNodeCollection Is Nothing Then
            For i = oNodeCollection.Count - 1 To 0 Step -1
                oNode = oNodeCollection(i)

                ' Each match is treated as an attribute whose ParentNode is the element carrying
                ' it; class, id and title are dropped outright.
                Select Case oNode.Name.ToLower

                    Case "class", "id", "title"
                        oNode.ParentNode.Attributes.Remove(oNode.Name.ToLower)

                    Case "align", "style"

                        oAttr = oNode.ParentNode.Attributes(oNode.Name.ToLower)
                        sValue = oAttr.Value.ToLower

                        sTagName = oNode.ParentNode.Name.Trim.ToLower

                        Select Case sTagName
                            Case "p", "div", "table", "tr", "td"

                                ' Only align on p, div, table, tr or td is mapped, while style is
                                ' matched but left as it is. Example: <td align="Right"> gives
                                ' sValue "right", so a style attribute "alignRight;" is appended.
                                ' Left or unknown values leave sReplaceValue empty and nothing is
                                ' appended.
                                If oNode.Name = "align" Then
                                    sReplaceValue = ""
                                    If sValue = "center" Then
                                        sReplaceValue = "alignCenter;"
                                    ElseIf sValue = "right" Then
                                        sReplaceValue = "alignRight;"
                                    ElseIf sValue = "justify" Then
                                        sReplaceValue = "alignJustify;"
                                    End If

                                    If sReplaceValue <> "" Then oNode.ParentNode.Attributes.Append("style", sReplaceValue)
                                End If
                        End Select

                End Select

            Next
        End If


        'Change <strong> to <b>
        'Change <em> to <i>
        oElementNodeCollection = oBody.SelectNodes("//strong | //em")
        If Not oElementNodeCollection Is Nothing Then

            ' Only the tag name changes, so <strong>x</strong> becomes <b>x</b> with its content
            ' in place.
            For i = oElementNodeCollection.Count - 1 To 0 Step -1
                oNode = oElementNodeCollection(i)
                sTagName = oNode.Name.Trim.ToLower

                If sTagName = "strong" Then
                    oNode.Name = "b"
                ElseIf sTagName = "em" Then
                    oNode.Name = "i"
                End If
            Next
        End If


        'Remove all attributes for lack of better word in which we will strip all attributes that we do not directly support
        If Not oNodeCollection Is Nothing Then

            For i = oNodeCollection.Count - 1 To 0 Step -1
                oNode = oNodeCollection(i)

                sTagName = oNode.Name.Trim.ToLower

                ' Reuses the attribute matches from the first pass: where a match is named p, div,
                ' tr, td or table, the attribute of that name is removed from the element carrying
                ' it.
                Select Case sTagName
                    Case "p", "div", "tr", "td", "table"
                        oNode.ParentNode.Attributes.Remove(sTagName)
                End Select
            Next

        End If

        oNodeHeaders = oBody.SelectNodes("//h1 | //h2 | //h3 | //h4 | //h5 | //h6 | //h7")
        Dim sHeader As String
        Dim iHeader As Integer

        If Not oNodeHeaders Is Nothing Then

            ' Example: an h3 element leaves "3" after "h" is stripped, so iHeader is 3. The
            ' attribute header="sub3" is then appended to the heading's parent, and the heading
            ' itself is renamed to div.
            For i = oNodeHeaders.Count - 1 To 0 Step -1

                oNode = oNodeHeaders(i)
                sHeader = oNodeHeaders(i).Name
                iHeader = Int(sHeader.ToLower.Replace("h", ""))
                sHeader = "sub" & iHeader


                oNode.ParentNode.Attributes.Append("header", sHeader)
                oNode.Name = "div"

            Next

        End If


        oNodeCollection = oBody.SelectNodes("//span")

        Dim oSpanNodeToCompare As HtmlAgilityPack.HtmlNode
        Dim oSpanNodeToCompareTwo As HtmlAgilityPack.HtmlNode
        Dim j As Integer

        If Not oNodeCollection Is Nothing Then

            ' Spans are walked from last to first. Each span with attributes is compared with
            ' every span earlier in document order. An earlier span is marked "removeNode" when
            ' its attribute count, style value (a missing style counts as "") and inner text all
            ' match. Example: two spans with style="color:red" and text "Hi" leave only the later
            ' one unmarked.
            For i = oNodeCollection.Count - 1 To 0 Step -1
                oNode = oNodeCollection(i)

                ' Writes each span's text to the debug listeners only; the returned markup is
                ' unaffected.
                System.Diagnostics.Debug.WriteLine(oNode.InnerText)

                If oNode.Attributes.Count > 0 Then

                    If oNodeCollection.Count >= 1 Then


                        For j = i - 1 To 0 Step -1


                            oSpanNodeToCompare = oNode
                            oSpanNodeToCompareTwo = oNodeCollection(j)

                            If oSpanNodeToCompare.Attributes.Count = oSpanNodeToCompareTwo.Attributes.Count Then
                                If oSpanNodeToCompare.GetAttributeValue("style", "") = oSpanNodeToCompareTwo.GetAttributeValue("style", "") Then
                                    If oSpanNodeToCompare.InnerText = oSpanNodeToCompareTwo.InnerText Then

                                        oSpanNodeToCompareTwo.Name = "removeNode"
                                    End If

                                End If

                            End If

                        Next

                    End If


                End If

            Next

            'Remove empty tags
            Dim oNewNode As HtmlAgilityPack.HtmlNode

            ' Block and list tags that are collapsed when they hold nothing; the same array also
            ' sets the order in which markers are relocated further down.
            Dim sTagCondensed As String() = {"p", "div", "table", "tr", "td", "tlabel", "ul", "ol", "li"}

            For Each sTagName In sTagCondensed

                oNodeCollection = oBody.SelectNodes("//" & sTagName)

                If Not oNodeCollection Is Nothing Then

                    For i = oNodeCollection.Count - 1 To 0 Step -1
                        oNode = oNodeCollection(i)

                        ' Content that is only &nbsp;, with or without line breaks, counts as
                        ' empty.
                        If oNode.InnerHtml.Replace(vbNewLine, "") = "&nbsp;" Then
                            oNode.InnerHtml = ""
                        End If

                        ' An empty element is swapped for a new span with no attributes whose
                        ' content is the literal text "span[removeNested]"; because it has no
                        ' attributes, the next pass marks it "removeNode". A failing ReplaceChild,
                        ' such as on a node with no parent, is ignored and leaves the node in
                        ' place.
                        If oNode.InnerHtml = "" Then

                            oNewNode = New HtmlAgilityPack.HtmlNode(HtmlAgilityPack.HtmlNodeType.Element, oNode.OwnerDocument, 0)

                            oNewNode.Name = "span"
                            oNewNode.InnerHtml = "span[removeNested]"

                            Try
                                oNode.ParentNode.ReplaceChild(oNewNode, oNode)
                            Catch ex As Exception
                            End Try

                        End If

                    Next

                End If

            Next


            ' The span query runs again so it includes the placeholders just inserted. A span
            ' keeps its name only when it has attributes and at least one child element; every
            ' other span, including any marked earlier, becomes "removeNode".
            oNodeCollection = oBody.SelectNodes("//span")

            If Not oNodeCollection Is Nothing Then
                For i = oNodeCollection.Count - 1 To 0 Step -1
                    oElementNode = oNodeCollection(i)

                    If Not oElementNode.Attributes.Count = 0 Then

                        oElementNodeCollection = oElementNode.SelectNodes("child::*")

                        If oElementNodeCollection Is Nothing Then
                            oElementNode.Name = "removeNode"
                        ElseIf oElementNodeCollection.Count = 0 Then
                            oElementNode.Name = "removeNode"
                        End If
                    ElseIf oElementNode.Attributes.Count = 0 Then
                        oElementNode.Name = "removeNode"
                    End If
                Next

            End If

            'Verify nested spans for top and right text

            oNodeCollection = oBody.SelectNodes("//removeNode")

            'Do this dance to remove artifacts
            Dim oCloseNode As HtmlNode

            If Not oNodeCollection Is Nothing Then
                ' Each marker is moved once, into the nearest element before its parent whose tag
                ' comes first in sTagCondensed. The copy takes the marker's inner HTML and name but
                ' none of its attributes.
                For Each sTagCondensedName As String In sTagCondensed

                    ' The marker list was captured before this loop, so relocated copies are not
                    ' revisited, and a moved original has no parent afterwards, so it is skipped
                    ' for the remaining tag names.
                    For i = oNodeCollection.Count - 1 To 0 Step -1

                        oNode = oNodeCollection(i)

                        'Is their a parent attached?
                        If Not oNode.ParentNode Is Nothing Then
                            oCloseNode = oNode.ParentNode

                            'Can we find a valid preceding operator we want to instantiate (append heirachy to)?
                            oCloseNode = oCloseNode.SelectSingleNode("preceding::" & sTagCondensedName & "[1]")
                            ' When no element of this tag comes before the parent, the marker
                            ' stays put and is tried again with the next tag name in
                            ' sTagCondensed.
                            If Not oCloseNode Is Nothing Then

                                ' The copy takes the marker's name so the next //removeNode query
                                ' finds it and renames it to span.
                                oNewNode = New HtmlAgilityPack.HtmlNode(HtmlAgilityPack.HtmlNodeType.Element, oNode.OwnerDocument, 0)
                                oNewNode.InnerHtml = oNode.InnerHtml
                                oNewNode.Name = oNode.Name
                                'We need to append the heirachy below
                                oCloseNode.AppendChild(oNewNode)

                                oNode.Name = "removeNode"
                                oNode.ParentNode.RemoveChild(oNode)

                            End If


                        End If


                    Next

                Next
            End If


            'Clean the artifacts
            oNodeCollection = oBody.SelectNodes("//removeNode")

            ' The double-slash path matches markers at any depth in the document.
            If Not oNodeCollection Is Nothing Then
                ' Every marker still in the tree, whether a relocated copy or one that found no
                ' target, ends up as a plain span.
                For i = oNodeCollection.Count - 1 To 0 Step -1

                    oNode = oNodeCollection(i)
                    oNode.Name = "span"

                Next
            End If

            'Clean up BR;
            oNodeCollection = oBody.SelectNodes("//br")
            Dim sText As String

            ' A br with no text once line breaks are ignored keeps its name and gets the inner
            ' HTML ";".
            If Not oNodeCollection Is Nothing Then

                For i = oNodeCollection.Count - 1 To 0 Step -1
                    oNode = oNodeCollection(i)

                    sText = oNode.InnerText

                    sText = sText.Replace(vbNewLine, vbNullString)

                    If sText = String.Empty Then
                        oNode.Name = "br"
                        oNode.InnerHtml = ";"
                    End If

                Next
            End If

        End If

        'Remove all attributes for lack of better word in which we will strip all attributes that we do not directly support
        If Not oNodeCollection Is Nothing Then

            ' At this point oNodeCollection holds the br matches, or Nothing when either the span
            ' or the br query found no match. For each node, the attribute named after its tag is
            ' removed from its parent, such as an attribute called br.
            For i = oNodeCollection.Count - 1 To 0 Step -1
                oNode = oNodeCollection(i)

                sTagName = oNode.Name.Trim.ToLower

                oNode.ParentNode.Attributes.Remove(sTagName)

            Next

        End If


        'Remove all font placeholders
        oNodeCollection = oBody.SelectNodes("//font")

        If Not oNodeCollection Is Nothing Then

            ' Every font element becomes a span, so no font tag reaches the returned markup.
            For i = oNodeCollection.Count - 1 To 0 Step -1
                oNode = oNodeCollection(i)

                oNode.Name = "span"

            Next

        End If

        ' DocumentNode is the root, so the whole document is returned, not only a body element.
        Return oDoc.DocumentNode.OuterHtml

    End Function

    ''' <summary>
    ''' Clears the attributes of the document's root node, then passes each of its children to
    ''' RemoveAttributes from last to first.
    ''' </summary>
    Public Shared Sub RemoveXMLAttributes(ByVal oDoc As HtmlAgilityPack.HtmlDocument)

        Dim iCount As Integer
        Dim oNode As HtmlAgilityPack.HtmlNode
        Dim oXHTML As HtmlAgilityPack.HtmlNode

        oXHTML = oDoc.DocumentNode

        For iCount = 0 To oXHTML.Attributes.Count - 1
            oXHTML.Attributes.Remove(iCount)
        Next

        For iCount = oDoc.DocumentNode.ChildNodes.Count - 1 To 0 Step -1
            oNode = oDoc.DocumentNode.ChildNodes(iCount)
            RemoveAttributes(oNode)
        Next
    End Sub

    ''' <summary>
    ''' Recurses depth-first through every descendant, last child first; the visit itself does not
    ''' alter any node.
    ''' </summary>
    Private Shared Sub RemoveAttributes(ByVal oNodeToProcess As HtmlAgilityPack.HtmlNode)

        Dim oNode As HtmlAgilityPack.HtmlNode
        Dim iCount As Integer

        For iCount = oNodeToProcess.ChildNodes.Count - 1 To 0 Step -1
            oNode = oNodeToProcess.ChildNodes(iCount)
            RemoveAttributes(oNode)
        Next

    End Sub

End Class
End Namespace
