Imports System
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Windows.Forms

Imports Microsoft
Imports Microsoft.VisualBasic

Public NotInheritable Class BinarySerializer

#Region " TypeOnlyBinder Class "
    Public Class TypeOnlyBinder
        Inherits SerializationBinder

        Private Shared locker As New Object
        Private Shared _default As TypeOnlyBinder = Nothing
        ''' <summary>
        ''' The lock makes concurrent first reads create one shared binder; later reads return that
        ''' same instance.
        ''' </summary>
        Public Shared ReadOnly Property [Default]() As TypeOnlyBinder
            Get
                SyncLock locker
                    If _default Is Nothing Then
                        _default = New TypeOnlyBinder
                    End If
                End SyncLock
                Return _default
            End Get
        End Property

        Dim defaultBinder As SerializationBinder = Nothing

        Public Sub New()
            Me.defaultBinder = New BinaryFormatter().Binder
        End Sub

        ''' <summary>
        ''' Binds by name only: the stored assembly name is swapped for this library's simple name
        ''' inside the type name before the lookup.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim currentAssembly As String = Reflection.Assembly.GetExecutingAssembly.GetName.Name
            Return Me.Binder(currentAssembly, assemblyName, typeName)
        End Function

        Private Function Binder(ByVal currentAssembly As String, ByVal assemblyName As String, ByVal typeName As String) As Type
            ' With a full name such as "Lib, Version=..., Culture=neutral", only the trimmed part
            ' before the first comma is replaced, case-insensitively and wherever it occurs in
            ' typeName.
            If assemblyName.Contains(",") Then
                Dim assemblyArray() As String = assemblyName.Split(","c)
                If assemblyArray IsNot Nothing AndAlso assemblyArray.Length > 0 Then
                    typeName = Replace(typeName, assemblyArray(0).Trim, currentAssembly, , , CompareMethod.Text)
                End If
            Else
                typeName = Replace(typeName, assemblyName, currentAssembly, , , CompareMethod.Text)
            End If

            ' Without an assembly qualifier, Type.GetType searches only the calling assembly and
            ' mscorlib. When it finds nothing, each loaded assembly is asked in turn; the first
            ' match wins, or Nothing is returned.
            Dim result As Type = Type.GetType(typeName)
            If result Is Nothing Then
                For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                    result = asm.GetType(typeName)
                    If result IsNot Nothing Then Exit For
                Next
            End If
            Return result
        End Function

        ''' <summary>
        ''' Every type is written under this library's simple name with no version, and BindToType
        ''' swaps that same name back to the running library's name when reading.
        ''' </summary>
        Public Overrides Sub BindToName(ByVal serializedType As Type, ByRef assemblyName As String, ByRef typeName As String)
            assemblyName = Reflection.Assembly.GetExecutingAssembly.GetName.Name
            typeName = serializedType.FullName
        End Sub
    End Class
#End Region


End Class
