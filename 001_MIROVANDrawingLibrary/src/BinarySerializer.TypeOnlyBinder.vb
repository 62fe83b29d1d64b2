Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Reflection
Imports System.Runtime.Serialization

Partial Public NotInheritable Class BinarySerializer
#Region " Nested Classes "
    ''' <summary>
    ''' This binder ensures that types defined in this library are deserialized
    ''' properly even if the assembly name changed. It replaces the assembly
    ''' name inside the type name with the name of the current assembly. It admits only the types
    ''' a canvas and its shapes are saved with: this library's, System.Drawing's, enums, Padding,
    ''' ArrayList and List(Of T) of these; any other type stops the load with a
    ''' SerializationException before an object of it is made.
    ''' </summary>
    Public Class TypeOnlyBinder
        Inherits SerializationBinder
        Private defaultBinder As SerializationBinder = Nothing

        Public Sub New()
            defaultBinder = (New BinaryFormatter()).Binder
        End Sub
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim currentAssembly As String = Assembly.GetExecutingAssembly().GetName().Name
            Dim found As Type = Binder(currentAssembly, assemblyName, typeName)
            If found Is Nothing Then found = Type.GetType(typeName & ", " & assemblyName)
            If Not IsDrawingType(found) Then Throw New SerializationException("The file holds " & typeName & ", which is no part of a drawing.")
            Return found
        End Function
        Private Shared Function IsDrawingType(ByVal t As Type) As Boolean
            If t Is Nothing Then Return False
            If t.IsArray Then Return IsDrawingType(t.GetElementType())
            If t.IsEnum OrElse t Is GetType(ArrayList) OrElse t Is GetType(Padding) Then Return True
            If t.IsGenericType Then Return (t.Assembly Is Assembly.GetExecutingAssembly() OrElse t.GetGenericTypeDefinition() Is GetType(List(Of ))) AndAlso t.GetGenericArguments().All(AddressOf IsDrawingType)
            Return t.Assembly Is Assembly.GetExecutingAssembly() OrElse t.Assembly Is GetType(Color).Assembly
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
