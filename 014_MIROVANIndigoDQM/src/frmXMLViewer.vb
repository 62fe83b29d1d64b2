''' <summary>
''' A property viewer of one object (a feed the feed window edits): the object's properties in a
''' grid. FormPurpose names what the viewer is open for, so a window finds its own viewer again.
''' </summary>
Public Class frmXMLViewer
    Inherits Form

    Public WithEvents pgProperty As PropertyGrid
    Public Property FormPurpose As String = ""

    ''' <summary>
    ''' The object shown when it is edited as a copy, or as the original.
    ''' </summary>
    Public Property ObjectForEditCopy As Object
    Public Property ObjectForEditOriginal As Object

    ''' <summary>
    ''' The viewer's caption.
    ''' </summary>
    Public Property TabText As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public Sub New(ByVal item As Object, ByVal isCopy As Boolean)
        Me.pgProperty = New PropertyGrid With {.Dock = DockStyle.Fill}
        Me.Controls.Add(Me.pgProperty)
        Me.ClientSize = New Size(480, 420)
        Me.StartPosition = FormStartPosition.Manual
        Me.SetObject(item, isCopy)
    End Sub

    ''' <summary>
    ''' Shows the object in the grid, kept as the copy or the original edited.
    ''' </summary>
    Public Sub SetObject(ByVal item As Object, ByVal isCopy As Boolean)
        If isCopy Then
            Me.ObjectForEditCopy = item
            Me.ObjectForEditOriginal = Nothing
        Else
            Me.ObjectForEditOriginal = item
            Me.ObjectForEditCopy = Nothing
        End If
        Me.pgProperty.SelectedObject = item
    End Sub

End Class

''' <summary>
''' The program's open windows, as the windows look for one of their own.
''' </summary>
Public Module OpenFormFunctions

    ''' <summary>
    ''' The program's open windows.
    ''' </summary>
    Public Function GetOpenForms() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form)().ToList()
    End Function

    ''' <summary>
    ''' The open property viewer whose purpose (or, without one, whose type name) is name; Nothing
    ''' when none is open.
    ''' </summary>
    Public Function AlreadyExists(ByVal name As String) As frmXMLViewer
        For Each viewer As frmXMLViewer In GetOpenForms().OfType(Of frmXMLViewer)()
            If viewer.FormPurpose = name OrElse (viewer.FormPurpose = "" AndAlso viewer.GetType().Name = name) Then Return viewer
        Next
        Return Nothing
    End Function

End Module
