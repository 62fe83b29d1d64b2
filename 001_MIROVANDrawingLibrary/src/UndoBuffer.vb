''' <summary>
''' A bounded history of edit records. Undo steps back through the records and Redo forward
''' again; a record added after some Undo steps drops the ones that could have been redone. Past
''' the capacity the oldest record is dropped.
''' </summary>
Public Class UndoBuffer

    Private ReadOnly m_Capacity As Integer
    Private ReadOnly m_Items As New List(Of Object)
    ''' <summary>
    ''' How many records are done: the next Undo returns m_Items(m_Done - 1).
    ''' </summary>
    Private m_Done As Integer

    Public Sub New(ByVal capacity As Integer)
        m_Capacity = Math.Max(1, capacity)
    End Sub

    Public Sub add2Buff(ByVal item As Object)
        If m_Done < m_Items.Count Then m_Items.RemoveRange(m_Done, m_Items.Count - m_Done)
        m_Items.Add(item)
        If m_Items.Count > m_Capacity Then m_Items.RemoveAt(0)
        m_Done = m_Items.Count
    End Sub

    Public Function CanUndo() As Boolean
        Return m_Done > 0
    End Function

    Public Function CanRedo() As Boolean
        Return m_Done < m_Items.Count
    End Function

    ''' <summary>
    ''' The record to take back, or Nothing when there is none.
    ''' </summary>
    Public Function Undo() As Object
        If Not CanUndo() Then Return Nothing
        m_Done -= 1
        Return m_Items(m_Done)
    End Function

    ''' <summary>
    ''' The record to do again, or Nothing when there is none.
    ''' </summary>
    Public Function Redo() As Object
        If Not CanRedo() Then Return Nothing
        m_Done += 1
        Return m_Items(m_Done - 1)
    End Function

End Class

''' <summary>
''' One edit of one shape for the undo history: the shape itself, copies of its state after and
''' before the edit, and the kind of edit ("U" update, "I" insert, "D" delete).
''' </summary>
Public Class ShapeBuffer

    Public Sub New(ByVal reference As Shape, ByVal newShape As Shape, ByVal oldShape As Shape, ByVal [option] As String)
        Me.Reference = reference
        Me.NewShape = newShape
        Me.OldShape = oldShape
        Me.Option = [option]
    End Sub

    Public ReadOnly Property Reference As Shape
    Public ReadOnly Property NewShape As Shape
    Public ReadOnly Property OldShape As Shape
    Public ReadOnly Property [Option] As String

End Class
