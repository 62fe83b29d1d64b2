' Stand-in for XSDDiagram (a library that draws XML schemas as diagrams), which can't be had here.
' Only what the XSD Diagrams window calls: Schema reads the elements of a compiled schema set
' (System.Xml.Schema) with their attributes and children; Diagram lays them out as items and
' DiagramGdiRenderer draws each item as a named box joined to its children by lines.
Imports System.Xml.Schema

Namespace XSDDiagram

    ''' <summary>A loaded schema.</summary>
    Public Class Schema

        ''' <summary>The elements added, in the order they came.</summary>
        Public ReadOnly Property Elements As New List(Of XSDObject)

        ''' <summary>Reads a compiled element with its attributes and child elements.</summary>
        Public Function Add(ByVal element As XmlSchemaElement) As XSDObject
            Dim item As XSDObject = XSDObject.FromElement(element, New List(Of XmlSchemaType))
            Me.Elements.Add(item)
            Return item
        End Function

    End Class

    ''' <summary>One schema item (element, type, group).</summary>
    Public Class XSDObject

        Public Property Name As String
        Public Property [Namespace] As String
        Public Property Type As String
        ''' <summary>"name : type" of each attribute.</summary>
        Public ReadOnly Property Attributes As New List(Of String)
        Public ReadOnly Property Children As New List(Of XSDObject)

        ''' <summary>
        ''' An element of a compiled schema; a type already open on the way down is not opened again,
        ''' so a recursive type ends in a box without children.
        ''' </summary>
        Friend Shared Function FromElement(ByVal element As XmlSchemaElement, ByVal openTypes As List(Of XmlSchemaType)) As XSDObject
            Dim item As New XSDObject With {.Name = element.QualifiedName.Name, .Namespace = element.QualifiedName.Namespace}
            Dim schemaType As XmlSchemaType = element.ElementSchemaType
            If schemaType IsNot Nothing AndAlso Not schemaType.QualifiedName.IsEmpty Then item.Type = schemaType.QualifiedName.Name
            Dim complexType As XmlSchemaComplexType = TryCast(schemaType, XmlSchemaComplexType)
            If complexType Is Nothing OrElse openTypes.Contains(complexType) Then Return item

            For Each attribute As XmlSchemaAttribute In complexType.AttributeUses.Values
                Dim typeName As String = If(attribute.AttributeSchemaType Is Nothing, "", attribute.AttributeSchemaType.QualifiedName.Name)
                item.Attributes.Add(attribute.QualifiedName.Name & " : " & typeName)
            Next
            openTypes.Add(complexType)
            AddParticle(item, complexType.ContentTypeParticle, openTypes)
            openTypes.Remove(complexType)
            Return item
        End Function

        Private Shared Sub AddParticle(ByVal item As XSDObject, ByVal particle As XmlSchemaParticle, ByVal openTypes As List(Of XmlSchemaType))
            If TypeOf particle Is XmlSchemaElement Then
                item.Children.Add(FromElement(DirectCast(particle, XmlSchemaElement), openTypes))
            ElseIf TypeOf particle Is XmlSchemaGroupBase Then
                For Each child As XmlSchemaObject In DirectCast(particle, XmlSchemaGroupBase).Items
                    If TypeOf child Is XmlSchemaParticle Then AddParticle(item, DirectCast(child, XmlSchemaParticle), openTypes)
                Next
            End If
        End Sub

    End Class

End Namespace

Namespace XSDDiagram.Rendering

    ''' <summary>One box of the diagram: an element with its attributes and its child boxes.</summary>
    Public Class DiagramItem

        Public Property Name As String
        Public ReadOnly Property Attributes As New List(Of String)
        Public ReadOnly Property ChildElements As New List(Of DiagramItem)
        ''' <summary>Where the box is drawn, once the diagram is laid out.</summary>
        Public Property ElementBox As Rectangle

    End Class

    ''' <summary>The items of a schema laid out as trees from left to right.</summary>
    Public Class Diagram

        Private Const Padding As Integer = 6
        Private Const ColumnGap As Integer = 40
        Private Const RowGap As Integer = 10

        Public ReadOnly Property RootElements As New List(Of DiagramItem)
        Public Property Font As New Font(FontFamily.GenericSansSerif, 9.0F)
        ''' <summary>The area all boxes take, once laid out.</summary>
        Public Property BoundingBox As Rectangle

        Public Function Add(ByVal element As XSDDiagram.XSDObject) As DiagramItem
            Dim item As DiagramItem = ToItem(element)
            Me.RootElements.Add(item)
            Return item
        End Function

        Private Shared Function ToItem(ByVal element As XSDDiagram.XSDObject) As DiagramItem
            Dim item As New DiagramItem With {.Name = If(String.IsNullOrEmpty(element.Type), element.Name, element.Name & " : " & element.Type)}
            item.Attributes.AddRange(element.Attributes.Select(Function(a) "@" & a))
            For Each child As XSDDiagram.XSDObject In element.Children
                item.ChildElements.Add(ToItem(child))
            Next
            Return item
        End Function

        ''' <summary>Sizes each box to its texts and places it right of its parent, children one under the other.</summary>
        Public Sub Layout(ByVal g As Graphics)
            Dim y As Integer = Padding
            Dim right As Integer = Padding
            For Each item As DiagramItem In Me.RootElements
                y = Me.Place(g, item, Padding, y, right) + RowGap
            Next
            Me.BoundingBox = New Rectangle(0, 0, right + Padding, y + Padding)
        End Sub

        ''' <summary>Places an item and its children from (x, y); returns the bottom of the lowest box.</summary>
        Private Function Place(ByVal g As Graphics, ByVal item As DiagramItem, ByVal x As Integer, ByVal y As Integer, ByRef right As Integer) As Integer
            Dim lineHeight As Integer = CInt(Math.Ceiling(Me.Font.GetHeight(g)))
            Dim width As Single
            Using boldFont As New Font(Me.Font, FontStyle.Bold)
                width = g.MeasureString(item.Name, boldFont).Width
            End Using
            For Each text As String In item.Attributes
                width = Math.Max(width, g.MeasureString(text, Me.Font).Width)
            Next
            Dim box As New Size(CInt(Math.Ceiling(width)) + 2 * Padding, lineHeight * (1 + item.Attributes.Count) + 2 * Padding)
            right = Math.Max(right, x + box.Width)

            Dim bottom As Integer = y + box.Height
            Dim childY As Integer = y
            For Each child As DiagramItem In item.ChildElements
                childY = Me.Place(g, child, x + box.Width + ColumnGap, childY, right) + RowGap
                bottom = Math.Max(bottom, childY - RowGap)
            Next
            item.ElementBox = New Rectangle(New Point(x, y), box)
            Return bottom
        End Function

    End Class

    ''' <summary>Draws a laid-out diagram on a Graphics.</summary>
    Public Class DiagramGdiRenderer

        Private ReadOnly _graphics As Graphics

        Public Sub New(ByVal g As Graphics)
            Me._graphics = g
        End Sub

        Public Sub Render(ByVal diagram As Diagram)
            Using boldFont As New Font(diagram.Font, FontStyle.Bold)
                For Each item As DiagramItem In diagram.RootElements
                    Me.Render(diagram, item, boldFont)
                Next
            End Using
        End Sub

        Private Sub Render(ByVal diagram As Diagram, ByVal item As DiagramItem, ByVal boldFont As Font)
            Dim box As Rectangle = item.ElementBox
            Me._graphics.FillRectangle(Brushes.LightYellow, box)
            Me._graphics.DrawRectangle(Pens.Black, box)
            Dim lineHeight As Single = diagram.Font.GetHeight(Me._graphics)
            Me._graphics.DrawString(item.Name, boldFont, Brushes.Black, box.X + 6, box.Y + 6)
            For i As Integer = 0 To item.Attributes.Count - 1
                Me._graphics.DrawString(item.Attributes(i), diagram.Font, Brushes.DarkSlateGray, box.X + 6, box.Y + 6 + lineHeight * (i + 1))
            Next
            For Each child As DiagramItem In item.ChildElements
                Dim from As New Point(box.Right, box.Y + box.Height \ 2)
                Dim [to] As New Point(child.ElementBox.X, child.ElementBox.Y + child.ElementBox.Height \ 2)
                Dim middle As Integer = (from.X + [to].X) \ 2
                Me._graphics.DrawLines(Pens.Gray, New Point() {from, New Point(middle, from.Y), New Point(middle, [to].Y), [to]})
                Me.Render(diagram, child, boldFont)
            Next
        End Sub

    End Class

    ''' <summary>Kept as a field by the window, which prints through its own print document.</summary>
    Public Class DiagramPrinter
    End Class

End Namespace
