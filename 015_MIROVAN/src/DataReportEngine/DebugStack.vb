Namespace DataReportEngine

    ''' <summary>
    ''' Traces a report engine method while it runs: writes the method's name to the trace
    ''' listeners when made and when disposed (the callers hold it in a Using block).
    ''' </summary>
    Public NotInheritable Class DebugStack
        Implements IDisposable

        Private ReadOnly _methodName As String
        Private _disposed As Boolean

        Public Sub New(ByVal method As System.Reflection.MethodBase)
            If method Is Nothing Then
                _methodName = String.Empty
            Else
                _methodName = method.DeclaringType.Name & "." & method.Name
            End If
            Trace.WriteLine("Enter " & _methodName, "DataReportEngine")
        End Sub

        ''' <summary>
        ''' The traced method, as Type.Method.
        ''' </summary>
        Public ReadOnly Property MethodName As String
            Get
                Return _methodName
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            If _disposed Then Return
            _disposed = True
            Trace.WriteLine("Leave " & _methodName, "DataReportEngine")
        End Sub

    End Class

End Namespace
