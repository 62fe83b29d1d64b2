Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Reflection
Imports System.Runtime.Serialization

Partial Public NotInheritable Class BinarySerializer
#Region " Nested Classes "
    ''' <summary>
    ''' This binder ensures that types defined in this library are deserialized
    ''' properly even if the assembly name changed. It replaces the assembly
    ''' name inside the type name with the name of the current assembly.
    ''' </summary>
    Public Class TypeOnlyBinder
        Inherits SerializationBinder
        Private defaultBinder As SerializationBinder = Nothing

        Public Sub New()
            defaultBinder = (New BinaryFormatter()).Binder
        End Sub
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim currentAssembly As String = Assembly.GetExecutingAssembly().GetName().Name
            Return Binder(currentAssembly, assemblyName, typeName)
        End Function
        Private Function Binder(ByVal currentAssembly As String, ByVal assemblyName As String, ByVal typeName As String) As Type
            ' Only the simple name before the first comma is replaced, case-insensitively,
            ' wherever it appears in typeName.
            Dim originalName As String = typeName
            Dim oldName As String = assemblyName
            If assemblyName.Contains(",") Then
                Dim strA() As String = assemblyName.Split(","c)
                If strA IsNot Nothing AndAlso strA.Length > 0 Then
                    oldName = strA(0).Trim
                    typeName = Replace(typeName, oldName, currentAssembly, Compare:=CompareMethod.Text)
                End If
            Else
                typeName = Replace(typeName, assemblyName, currentAssembly, Compare:=CompareMethod.Text)
            End If
            ' Without an assembly qualifier, Type.GetType searches only this library and
            ' mscorlib; it returns Nothing when no type matches.
            Dim result As Type = Type.[GetType](typeName)
            If result Is Nothing Then
                ' Keep the namespace and replace only the assembly qualifiers.
                result = Type.[GetType](Replace(originalName, ", " & oldName, ", " & currentAssembly, Compare:=CompareMethod.Text))
            End If
            Return result
        End Function
        ''' <summary>
        ''' Writes only this library's simple name, with no version or key, for types of this
        ''' library and mscorlib; types of other assemblies keep their default names.
        ''' </summary>
        Public Overrides Sub BindToName(ByVal serializedType As Type, ByRef assemblyName As String, ByRef typeName As String)
            If serializedType.Assembly Is Assembly.GetExecutingAssembly() OrElse serializedType.Assembly Is GetType(Object).Assembly Then
                assemblyName = Assembly.GetExecutingAssembly().GetName().Name
                typeName = serializedType.FullName
            Else
                assemblyName = Nothing
                typeName = Nothing
            End If
        End Sub
        Private Shared locker As New Object()
        Private Shared _default As TypeOnlyBinder = Nothing
        Public Shared ReadOnly Property [Default] As TypeOnlyBinder
            Get
                ' The lock makes concurrent first reads create a single shared instance.
                SyncLock locker
                    If _default Is Nothing Then
                        _default = New TypeOnlyBinder()
                    End If
                End SyncLock
                Return _default
            End Get
        End Property
    End Class
#End Region
End Class
