' Builds the catalogue of XSL elements. Each element is an XSLTag holding a description, three
' flags and a collection of XSLAttribute entries. GetXSLTags creates every tag and its attributes
' afresh on each call. It attaches the attributes before adding the tag to the list, and returns
' the tags in a fixed order that begins with stylesheet. Where an XSLAttribute gets a fifth
' argument, that text becomes its comma-split FixedValues.
Namespace UtilityLibrary
    ''' <summary>
    ''' A class containing all the possible XSL Tags.
    ''' </summary>
    Public Class XSLTags
        Private _XSLTags As List(Of XSLTag)
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Returns 15 tags in the order of the V.Add calls. Each call builds new objects, so a
        ''' change a caller makes to one result does not reach the result of the next call.
        ''' </summary>
        Public Shared Function GetXSLTags() As List(Of XSLTag)
            Dim V As New List(Of XSLTag)

            ' The last three constructor arguments are the tag's flags. Every tag passes True for
            ' all three, except template, which passes False for the second.
            Dim A As New XSLTag("stylesheet", "The root element for each resource.", True, True, True)
            ' Both namespace attributes use the five-argument constructor. Their fifth arguments
            ' contain no comma, so each ends up as a one-entry FixedValues array.
            Dim a_ns As New XSLAttribute("ns", True, True, "Namespace", "http://www.w3.org/1999/XSL/Transform")
            Dim a_ns_prefix As New XSLAttribute("ns-prefix", True, True, "Namespace", "xmlns:xsl")
            A.Attributes.Add(a_ns)
            A.Attributes.Add(a_ns_prefix)
            V.Add(A)

            ' import and include are built the same way and differ only in their name, description
            ' and href tooltip. Each takes a single href attribute.
            Dim B As New XSLTag("import", "Include the declarations and templates content of the specified resource. The content from each resource is imported with a lower precedence than the content of the current resource. For purposes of conflict resolution, the content of the importing stylesheet takes precedence over the content of the imported stylesheet.", True, True, True)
            ' The two-argument constructor stores this text as ToolTip. IsDefault and IsMandatory
            ' stay True from their initializers, and FixedValues stays Nothing.
            Dim b_href As New XSLAttribute("href", "The name of the resource to be imported")
            B.Attributes.Add(b_href)


            ' A tag reaches the list only through V.Add, so a tag whose Add is removed drops out
            ' of the catalogue even though its attributes were built.
            V.Add(B)

            Dim C As New XSLTag("include", "Include the templates and other declaration (e.g. variables) from the specified resource, into the current resource. This is the only way to include template declaration without changing their import precedence.", True, True, True)
            Dim c_href As New XSLAttribute("href", "The name of the resource to be included")
            C.Attributes.Add(c_href)

            V.Add(C)

            Dim D As New XSLTag("strip-space", "a where the space-separated string must be listed in the same way as within an xsl:transform element: a comma-separated list of element-name patterns. Each pattern matches an element-name pattern matching one or more element types. An element-name pattern is defined to match an element type if either the last component of the element-name pattern is *, or if the last component of the element-name pattern and the local part of the name of the element type are the same; additionally if the penultimate component (if any) of the element-name pattern is *, then patterns also match if the namespace URI to which the prefix in the last component of the element type name has been declared is the same as the value of the prefix with the *: at the end of the element-name pattern. The default element-name pattern is *.", True, True, True)
            ' IsMandatory is False here, and "*" becomes the single allowed value.
            Dim d_elements As New XSLAttribute("elements", True, False, "The elements to strip inclusive of space", "*")


            D.Attributes.Add(d_elements)
            V.Add(D)

            Dim e As New XSLTag("preserve-space", "Convey space-separated string must be listed in the same way as within an xsl:transform element, i.e. as an element-name patterns. Strip-space and preserve-space elements are used to control whether white space text nodes appearing in the input document are to be stripped from the tree or preserved. If multiple templates with the same priority match the element type of a node, and these templates differ in whether they preserve white space, then the choice between these templates is made as if there were another template with the same name and the default priority that has an xsl:strip-space or xsl:preserve-space element appropriate to the node. Additionally, if the parent of the original node, or one of its ancestor nodes up to the root node, matches a xsl:strip-space element in a stylesheet, and the node also matches an xsl:preserve-space element with the same import precedence, then the matching xsl:strip-space takes precedence.", True, True, True)
            ' Uses the same flags and the same single fixed value "*" as the strip-space
            ' attribute, but is named element rather than elements.
            Dim d_element As New XSLAttribute("element", True, False, "The element to preserve", "*")
            e.Attributes.Add(d_element)

            V.Add(e)

            ' template is the only tag built with False as its second flag.
            Dim F As New XSLTag("template", "Defines a template rule that is used for pattern matching. There are three types of template rules: those that define template and contain a match attribute, those with a name attribute that do not contain a match attribute, and those that contain a match and name attributes. All attributes are allowed to appear on the same template rule. It is an error to specify a mode attribute without a match attribute. The match attribute identifies the source node(s) to which the rule applies. The replacement text for a source node is instantiated by processing the sequence constructor in the children of xsl:template in a new focus whose context node is the matched node.", True, False, True)
            Dim f_match As New XSLAttribute("match", True, False, "The match attribute contains a pattern. Unless the mode attribute is used, the value of the match attribute specifies the alternative patterns that trigger the use of the contents of the template. The default value of the priority attribute is determined using the rules for ambiguous template rules described later in this chapter. If the value of the match attribute is \ then the template is used to replace the source document root node and its replacement text is used as the result of the transformation.", "The alternative patterns that trigger the use of the contents of the template. The default value of the priority attribute is determined using the rules for ambiguous template rules described later in this chapter. If the value of the match attribute is \ then the template is used to replace the source document root node and its replacement text is used as the result of the transformation.")
            F.Attributes.Add(f_match)

            V.Add(F)

            Dim H As New XSLTag("call-template", "Invokes a named template.", True, True, True)
            Dim h_name As New XSLAttribute("name", True, True, "The name of the template", "This value must be equivalent to the name of a template defined within the XSL stylehsheet.")

            H.Attributes.Add(h_name)

            V.Add(H)


            Dim J As New XSLTag("value-of", "Creates a text node from the string value of an expression. The xsl:value-of element can be used with both result tree fragments and node sets. There is no restriction on the value of the escape-disabling attribute since priority is given to output method specific encodings.", True, True, True)
            Dim j_select As New XSLAttribute("select", True, True, "An xpath expression that you want to assign to the xsl:value-of element. The value of the xpath expression must be inserted surrounded by single quotes.", "")
            ' Splitting the text at its comma gives two FixedValues entries, yes and no.
            Dim j_doe As New XSLAttribute("disable-output-escaping", True, True, "If the disable-output-escaping attribute is set to 'yes', the node or string generated as a result of the xsl:value-of element will be outputted WITHOUT ""escaping"" the & < and > characters. If the value is set to 'no', these characters WILL be replaced automatically by the processor by their escaped values.", "yes,no")
            ' Attributes keep the order of their Add calls, so select comes before
            ' disable-output-escaping.
            J.Attributes.Add(j_select)
            J.Attributes.Add(j_doe)
            V.Add(J)

            Dim K As New XSLTag("copy-of", "Inserts a copy of a result tree fragment. (If the argument is a node set, it will be copied to a result tree fragment.)", True, True, True)
            Dim k_select As New XSLAttribute("select", True, True, "An xpath expression that you want to assign to the xsl:copy-of element. The value of the xpath expression must be inserted surrounded by single quotes.", "")
            K.Attributes.Add(k_select)

            V.Add(K)

            ' choose, otherwise, apply-templates and text are added without any attributes, so
            ' their Attributes collections stay as XSLTag's constructor leaves them.
            Dim L As New XSLTag("choose", "Contains a set of xsl:when elements and possibly an xsl:otherwise element. The xsl:when elements' test expressions are evaluated in order until one is true. If one is true, the instructions within that xsl:when section are executed. If no xsl:when element evaluates to true, then the instructions within the xsl:otherwise section are executed", True, True, True)
            V.Add(L)

            Dim M As New XSLTag("when", "The test expression must be inserted surrounded by single quotes. The expression can contain references to variables (e.g. $price), but it cannot contain function calls to ""user-defined"" functions; However, if you must call a function from within a test expression, you can use a custom extension function instead. Extension functions can be called using the fn: preface.", True, True, True)
            ' The four-argument constructor gives test a tooltip and both flags, but no
            ' FixedValues.
            Dim m_text As New XSLAttribute("test", True, True, "An xpath expression.")
            M.Attributes.Add(m_text)
            V.Add(M)

            Dim N As New XSLTag("otherwise", "otherwise", True, True, True)
            V.Add(N)

            Dim O As New XSLTag("apply-templates", "Applies templates to the current element's child nodes, processing those that match one of the templates in the stylesheet or a module included or imported by the stylesheet, and copying the results to the output. Nodes are processed according to the corresponding element in the source document. Processing instructions and comments are left unchanged. ", True, True, True)
            V.Add(O)

            Dim P As New XSLTag("text", "Outputs literal plain text nodes and is only really necessary when whitespace must not occur, such as in <xsl:text>Price: </xsl:text>", True, True, True)
            V.Add(P)

            Dim Q As New XSLTag("variable", "The xsl:variable element is used to declare a variable, giving it a name and a value which can be referenced by subsequent elements, and computations, as xpath expressions or other I/O operations.", True, True, True)

            ' Added before select, so name is the first attribute of variable.
            Dim v_Name As New XSLAttribute("name", True, True, "The value of the name attribute specifies the name of the template.  The attribute is mandatory and may not contain any variable references.", "")
            Q.Attributes.Add(v_Name)

            ' The only attribute in the catalogue built with IsDefault False. Both of its flags
            ' are False.
            Dim v_sel As New XSLAttribute("select", False, False, "The select attribute may be used to infer a variable value. The value is computed by the xpath expression which is the attributes value. If the select attribute is used in conjunction with a sequence constructor, then a type error is generated. Instead, the value of the variable v is the new node with such a string value (except in the case where the value is an empty string, in which case v denotes the empty document node.", "")
            Q.Attributes.Add(v_sel)

            V.Add(Q)

            Return V
        End Function

    End Class
End Namespace
