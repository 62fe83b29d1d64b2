Namespace UtilityLibrary

Public NotInheritable Class BinarySerializer

    ''' <summary>
    ''' A SerializationBinder that ignores given assembly name (set to null) so
    ''' its easy to version objects you serialize
    ''' </summary>
    Public Class TypeOnlyBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Built on first read of Default and reused after that, so callers share one binder.
        ''' </summary>
        Private Shared _default As TypeOnlyBinder
        Public Shared ReadOnly Property [Default]() As TypeOnlyBinder
            Get
                If _default Is Nothing Then
                    _default = New TypeOnlyBinder()
                End If

                Return _default
            End Get
        End Property

        ''' <summary>
        ''' Returning Nothing leaves type resolution to the formatter's own default lookup.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As  _
            Type
            'Note that you can also check the assembly name and do special handling based on version
            'giving you a way to handle different version classes differently or even replace them
            'even if they share the same name

            Return Nothing
        End Function

        Private Function BindToTypeInternal(assemblyName As String, typeName As String, _
            currentType As String) As Type

            Return Nothing
        End Function


        Public Overrides Sub BindToName(serializedType As Type, ByRef assemblyName As String, _
            ByRef typeName As String)

        End Sub
    End Class

End Class

End Namespace
