' Supplies a serialization binder for the binary serializer, shared through one lazily created
' Default instance. When reading, BindToType passes the names to ResolveType. When writing,
' BindToName reports each type by its full name and sets the assembly name to Nothing.
Imports System.IO.Compression
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Security

Namespace EnhControls
    Partial Public NotInheritable Class BinarySerializer

        Public Class TypeOnlyBinder
            Inherits SerializationBinder

            Private Shared ReadOnly lockObject As Object = New Object()
            Private Shared _default As TypeOnlyBinder = Nothing

            Sub New()
            End Sub

            Shared ReadOnly Property [Default] As TypeOnlyBinder
                Get
                    ' The outer check skips the lock once the binder exists. The inner check, made
                    ' inside the lock, stops two threads that both saw Nothing from each creating
                    ' a binder.
                    If _default Is Nothing Then
                        SyncLock lockObject
                            If _default Is Nothing Then _default = New TypeOnlyBinder
                        End SyncLock
                    End If
                    Return _default
                End Get
            End Property

            Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type

                ' The argument order is swapped here: the type name goes first, then the assembly
                ' name, then an empty string.
                Return Me.ResolveType(typeName, assemblyName, "")

            End Function
            Private Function ResolveType(ByVal typeName As String,
                                     ByVal assemblyName As String, ByVal searchedAssemblies As String) As Type
                ' Returns Nothing for every name pair.
                Return Nothing

            End Function
            Public Overrides Sub BindToName(ByVal serializedType As Type, ByRef assemblyName As String, ByRef typeName As String)
                assemblyName = Nothing
                typeName = serializedType.FullName
            End Sub

        End Class


    End Class
End Namespace
