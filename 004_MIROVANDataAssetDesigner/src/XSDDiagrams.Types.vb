Imports MIROVAN.UtilityLibrary

Partial Public Class XSDDiagrams
    Inherits Form
    Implements IMRUClient

#Region " Designer stuff "

#End Region

#Region " Editor stuff "

#Region " Properties "

#End Region

#Region " Diagram Commands "

#End Region

#Region " Object Commands "

#Region " DisplayName "

#End Region

#Region " AttributeDefinition "

#End Region

#Region " ElementDefinition "

#End Region

#End Region

#End Region

    ''' <summary>
    ''' Bare field holder with no checks; both fields stay Nothing until a caller assigns them.
    ''' </summary>
    ''' <summary>
    ''' Handlers of the RequestAnyElement event.
    ''' </summary>
    Public Delegate Sub RequestAnyElementEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The area a schema element and its children take up in the diagram.
    ''' </summary>
    Public Class LayoutBounds
    End Class

    ''' <summary>
    ''' The XSD panel: the schemas loaded from a file, that file's name and whether the schemas were
    ''' changed since; it scrolls the drawing of their diagram.
    ''' </summary>
    Public Class XsdPanel
        Inherits Panel

        Public ReadOnly Property XmlSchemas As New SchemaSet()
        Public Property FileName As String
        Public Property IsModified As Boolean

        Private _Schema As System.Xml.Schema.XmlSchema

        ''' <summary>
        ''' Adds the schema in the file (a path or URI) to XmlSchemas; what is wrong with the schema goes
        ''' to the set's ValidationEventHandler, while a file that is no XML throws its XmlException. A
        ''' first load scrolls back to the top, a refresh stays where it is.
        ''' </summary>
        Public Sub LoadXmlSchema(ByVal fileName As String, ByVal targetNamespace As String, ByVal refresh As Boolean)
            Me._Schema = Me.XmlSchemas.Add(If(targetNamespace = "", Nothing, targetNamespace), fileName)
            Me.FileName = fileName
            If Not refresh Then Me.AutoScrollPosition = New Point(0, 0)
        End Sub

        ''' <summary>A schema set that can be emptied.</summary>
        Public Class SchemaSet
            Inherits System.Xml.Schema.XmlSchemaSet

            Public Sub Clear()
                For Each schema As System.Xml.Schema.XmlSchema In Me.Schemas().Cast(Of System.Xml.Schema.XmlSchema)().ToList()
                    Me.Remove(schema)
                Next
            End Sub

        End Class

        ''' <summary>Writes the loaded schema to FileName.</summary>
        Public Sub SaveFile()
            Using writer As New System.IO.StreamWriter(Me.FileName)
                Me._Schema.Write(writer)
            End Using
            Me.IsModified = False
        End Sub

    End Class

    ''' <summary>
    ''' The drawing of the diagram at its zoom; its print document prints the diagram on one page.
    ''' </summary>
    Public Class DiagramDrawing
        Inherits Control

        Private _Zoom As Single = 1
        Private WithEvents _Document As System.Drawing.Printing.PrintDocument

        Public Sub New()
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Me.BackColor = SystemColors.Window
        End Sub

        Public Property Diagram As XSDDiagram.Rendering.Diagram

        Public Property Zoom As Single
            Get
                Return Me._Zoom
            End Get
            Set(ByVal value As Single)
                Me._Zoom = value
                Me.SizeToDiagram()
            End Set
        End Property

        Public Property Document As System.Drawing.Printing.PrintDocument
            Get
                Return Me._Document
            End Get
            Set(ByVal value As System.Drawing.Printing.PrintDocument)
                Me._Document = value
            End Set
        End Property

        ''' <summary>Lays the diagram out anew and shows it at full size.</summary>
        Public Sub Reset()
            If Me.Diagram IsNot Nothing Then
                Using g As Graphics = Me.CreateGraphics()
                    Me.Diagram.Layout(g)
                End Using
            End If
            Me.Zoom = 1
        End Sub

        Private Sub SizeToDiagram()
            If Me.Diagram IsNot Nothing Then
                Me.Size = New Size(CInt(Me.Diagram.BoundingBox.Width * Me._Zoom), CInt(Me.Diagram.BoundingBox.Height * Me._Zoom))
            End If
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Me.Diagram Is Nothing Then Return
            e.Graphics.ScaleTransform(Me._Zoom, Me._Zoom)
            Dim renderer As New XSDDiagram.Rendering.DiagramGdiRenderer(e.Graphics)
            renderer.Render(Me.Diagram)
        End Sub

        ''' <summary>The diagram on one page, made smaller where it is larger than the page's margins.</summary>
        Private Sub Document_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _Document.PrintPage
            If Me.Diagram Is Nothing OrElse Me.Diagram.BoundingBox.IsEmpty Then Return
            Dim bounds As Rectangle = e.MarginBounds
            Dim scale As Single = Math.Min(1.0F, Math.Min(CSng(bounds.Width / Me.Diagram.BoundingBox.Width), CSng(bounds.Height / Me.Diagram.BoundingBox.Height)))
            e.Graphics.TranslateTransform(bounds.Left, bounds.Top)
            e.Graphics.ScaleTransform(scale, scale)
            Dim renderer As New XSDDiagram.Rendering.DiagramGdiRenderer(e.Graphics)
            renderer.Render(Me.Diagram)
        End Sub

    End Class

    ''' <summary>
    ''' While it lives, the next modal window that opens (a message box) is placed over the middle
    ''' of the owner.
    ''' </summary>
    Public Class CenterWinDialog
        Implements IDisposable

        Private ReadOnly _Owner As Form

        Public Sub New(ByVal owner As Form)
            Me._Owner = owner
            AddHandler Application.Idle, AddressOf Me.CenterDialog
        End Sub

        Private Sub CenterDialog(ByVal sender As Object, ByVal e As EventArgs)
            For Each dialog As Form In Application.OpenForms
                If dialog IsNot Me._Owner AndAlso dialog.Modal Then
                    RemoveHandler Application.Idle, AddressOf Me.CenterDialog
                    dialog.Location = New Point(Me._Owner.Left + (Me._Owner.Width - dialog.Width) \ 2, Me._Owner.Top + (Me._Owner.Height - dialog.Height) \ 2)
                    Return
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            RemoveHandler Application.Idle, AddressOf Me.CenterDialog
        End Sub

    End Class

    Public Class GlobalElementType
        Public name As String
        ''' <summary>
        ''' Brackets are needed because Type is a VB keyword; as Object, readers must cast it.
        ''' </summary>
        Public [type] As Object
    End Class

End Class
