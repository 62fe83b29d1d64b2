Imports System.Runtime.Serialization
Imports System.ComponentModel
Namespace MIROVAN.UtilityLibrary
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Partial Public NotInheritable Class BinarySerializer
  ''' <summary>
  ''' Type binder does nothing but serialize the full type name (including namespace) and bind it on
  ''' deserialization as well.  It will not account for types that have been removed or changed in the new version of the file.
  ''' </summary>
  ''' <remarks></remarks>
  <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
  Public Class TypeOnlyBinder
    Inherits SerializationBinder
    Private Shared m_SyncRoot As Object
    Private Shared m_Default As TypeOnlyBinder

    ''' <summary>
    ''' The license check runs once, before any field is set. If it throws, the type cannot be
    ''' initialized and every later use fails.
    ''' </summary>
    Shared Sub New()
      ComponentModel.LicenseManager.Validate(GetType(TypeOnlyBinder))
      m_SyncRoot = New Object
      m_Default = Nothing
    End Sub

    Public Shared ReadOnly Property [Default]() As TypeOnlyBinder
      Get
        ' The lock ensures that concurrent first calls create only one shared binder.
        SyncLock m_SyncRoot
          If m_Default Is Nothing Then
            m_Default = New TypeOnlyBinder
          End If
          Return m_Default
        End SyncLock
      End Get
    End Property

    ' bind a type name to a type
    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
      ' Joins the names into an assembly-qualified name, for example "A.B" and "Lib" become "A.B,
      ' Lib".
      Return ResolveTypeName(typeName, assemblyName, ", ")
    End Function

    ' bind a type name to a type
    Private Function ResolveTypeName(ByVal typeName As String, ByVal assemblyName As String, ByVal separator As String) As Type
      Dim retVal As Type = Nothing, eightBitassemblyName As String = assemblyName
      ' The single-argument Type.GetType returns Nothing when the type is not found, which leaves
      ' binding to the formatter.
      retVal = System.Type.[GetType](typeName & separator & eightBitassemblyName)

      Return retVal
    End Function

    ' unbind a type to a type name
    Public Overrides Sub BindToName(ByVal serializedType As Type, ByRef assemblyName As String, ByRef typeName As String)
      ' just use the full type's name as the typeName
      assemblyName = Nothing
      ' Setting assemblyName to Nothing tells the formatter to write its own assembly name.
      typeName = serializedType.FullName
    End Sub
  End Class
End Class
End Namespace
