Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Reflection

Partial Public NotInheritable Class BinarySerializer
    ''' <summary>
    ''' Private constructor stops instantiation; callers use the shared Serialize and DeSerialize
    ''' methods instead.
    ''' </summary>
    Private Sub New()
        ' prevent instances
    End Sub
    ''' <summary>
    ''' Each call builds a new BinaryFormatter and sets the same binder as DeSerialize before
    ''' writing, so both directions resolve types through TypeOnlyBinder.Default.
    ''' </summary>
    Public Shared Sub Serialize(Of T)(ByVal O As T, ByVal target As Stream)
        Dim binFormat As IFormatter = New BinaryFormatter
        binFormat.Binder = TypeOnlyBinder.[Default]
        binFormat.Serialize(target, O)
    End Sub

    Public Shared Function DeSerialize(Of T)(ByVal source As Stream) As T
        Dim binFormat As IFormatter = New BinaryFormatter
        binFormat.Binder = TypeOnlyBinder.[Default]
        ' DirectCast throws InvalidCastException when the root object read from the stream is not
        ' a T.
        Return DirectCast(binFormat.Deserialize(source), T)
    End Function


End Class
