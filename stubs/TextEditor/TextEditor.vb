' Stand-in for ICSharpCode.TextEditor and ICSharpCode.XmlEditor (code editor controls), which can't
' be had here. The editor is a UserControl over a RichTextBox; its document, caret positions and
' selection work on that box's text. No syntax highlighting, folding or rulers are drawn: the
' settings for them are kept so the designer code that sets them runs.
Imports System.Xml
Imports System.Xml.Schema

Namespace ICSharpCode.TextEditor

    Public Structure TextLocation
        Public Sub New(column As Integer, line As Integer)
            Me.Column = column
            Me.Line = line
        End Sub

        Public Property Column As Integer
        Public Property Line As Integer
    End Structure

    Public Class TextAreaControl
        Friend Sub New(box As TextBoxBase)
            SelectionManager = New Document.SelectionManager(box)
        End Sub

        Public ReadOnly Property SelectionManager As Document.SelectionManager
    End Class

    <System.ComponentModel.ToolboxItem(True)>
    Public Class TextEditorControl
        Inherits UserControl

        Protected ReadOnly Box As New RichTextBox With {
            .Dock = DockStyle.Fill, .BorderStyle = Windows.Forms.BorderStyle.None, .WordWrap = False,
            .Font = New Font(FontFamily.GenericMonospace, 9.75F), .AcceptsTab = True, .DetectUrls = False}

        Public Sub New()
            Controls.Add(Box)
            Document = New Document.TextBoxDocument(Box)
            ActiveTextAreaControl = New TextAreaControl(Box)
            AddHandler Box.TextChanged, Sub(s, e) OnTextChanged(e)
            AddHandler Box.Click, Sub(s, e) OnClick(e)
        End Sub

        Public ReadOnly Property Document As Document.IDocument
        Public ReadOnly Property ActiveTextAreaControl As TextAreaControl

        <System.ComponentModel.Browsable(True), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(value As String)
                Box.Text = value
            End Set
        End Property

        Public Property IsReadOnly As Boolean
            Get
                Return Box.ReadOnly
            End Get
            Set(value As Boolean)
                Box.ReadOnly = value
            End Set
        End Property

        Public Property FileName As String
        Public Property Encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Public Property ShowLineNumbers As Boolean
        Public Property ShowHRuler As Boolean
        Public Property ShowVRuler As Boolean
        Public Property ShowInvalidLines As Boolean
        Public Property ShowSpaces As Boolean

        Public Sub SelectAll()
            Box.SelectAll()
        End Sub

        Public Sub Copy()
            Box.Copy()
        End Sub
    End Class

End Namespace

Namespace ICSharpCode.TextEditor.Actions
    ' The callers import this namespace; they use nothing from it.
End Namespace

Namespace ICSharpCode.TextEditor.Document

    Public Enum LineViewerStyle
        None
        FullRow
    End Enum

    Public Interface IDocument
        Property TextContent As String
        Sub Replace(offset As Integer, length As Integer, text As String)
        Function OffsetToPosition(offset As Integer) As TextLocation
    End Interface

    ''' <summary>A fold region of a document (the callers' folding strategies make none).</summary>
    Public Class FoldMarker
    End Class

    Public Interface IFoldingStrategy
        Function GenerateFoldMarkers(document As IDocument, fileName As String, parseInformation As Object) As List(Of FoldMarker)
    End Interface

    ''' <summary>The document of an editor: the text of its box.</summary>
    Friend Class TextBoxDocument
        Implements IDocument

        Private ReadOnly _box As TextBoxBase

        Friend Sub New(box As TextBoxBase)
            _box = box
        End Sub

        ''' <summary>
        ''' The box hands its text back with each line ended by a bare line feed, since a
        ''' RichTextBox turns carriage-return line-feed pairs into one character.
        ''' ICSharpCode.TextEditor's document keeps the line endings it was given. Offsets counted
        ''' in the original text therefore fall one further behind here for every line break before
        ''' them.
        ''' </summary>
        Public Property TextContent As String Implements IDocument.TextContent
            Get
                Return _box.Text
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property

        Public Sub Replace(offset As Integer, length As Integer, text As String) Implements IDocument.Replace
            ' This sets the box's whole text, so the caret and selection go back to the start.
            ' ICSharpCode.TextEditor edits only the given range.
            _box.Text = _box.Text.Remove(offset, length).Insert(offset, text)
        End Sub

        Public Function OffsetToPosition(offset As Integer) As TextLocation Implements IDocument.OffsetToPosition
            Dim line As Integer = _box.GetLineFromCharIndex(offset)
            Return New TextLocation(offset - _box.GetFirstCharIndexFromLine(line), line)
        End Function
    End Class

    Public Class SelectionManager
        Private ReadOnly _box As TextBoxBase

        Friend Sub New(box As TextBoxBase)
            _box = box
        End Sub

        Private Function ToOffset(position As TextLocation) As Integer
            Return _box.GetFirstCharIndexFromLine(position.Line) + position.Column
        End Function

        Public Sub SetSelection(startPosition As TextLocation, endPosition As TextLocation)
            Dim start As Integer = ToOffset(startPosition)
            _box.Select(start, ToOffset(endPosition) - start)
        End Sub
    End Class

End Namespace

Namespace ICSharpCode.XmlEditor

    ''' <summary>The XML editor: the text editor with a schema that its text is checked against.</summary>
    Public Class XmlEditorControl
        Inherits TextEditor.TextEditorControl

        Private _schemas As XmlSchemaSet

        Public Property _ConvertEncoding As Boolean
        Public Property CharWidth As Single
        Public Property Indent As Boolean
        Public Property ObjectReference As Object
        Public Property ParentReference As Object
        Public Property ShowToolBar As Boolean
        Public Property ShowTree As Boolean
        Public Property UseHighlighting As Boolean
        Public Property Value As Object

        Public Property AcceptsTab As Boolean
            Get
                Return Box.AcceptsTab
            End Get
            Set(value As Boolean)
                Box.AcceptsTab = value
            End Set
        End Property

        Public Property FontName As String
            Get
                Return Box.Font.Name
            End Get
            Set(value As String)
                Box.Font = New Font(value, Box.Font.Size)
            End Set
        End Property

        ''' <summary>Takes the schema (XSD text) that the document is validated against.</summary>
        Public Sub SetSchema(schema As String)
            Dim set1 As New XmlSchemaSet()
            Using reader As New IO.StringReader(schema)
                set1.Add(XmlSchema.Read(reader, Nothing))
            End Using
            set1.Compile()
            _schemas = set1
        End Sub

        Public Sub SetSchemaFile(path As String)
            SetSchema(IO.File.ReadAllText(path))
        End Sub
    End Class

End Namespace
