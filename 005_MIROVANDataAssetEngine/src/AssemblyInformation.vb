#Region " Imports "

Imports System.Reflection
Imports System.Runtime.InteropServices

#End Region

''' <summary>
''' What the engine's assembly tells about itself (the licence request names its key file after it).
''' </summary>
Friend Module AssemblyInformation

    ''' <summary>
    ''' The assembly's Guid attribute, or its name where it carries none.
    ''' </summary>
    Friend ReadOnly Property AssemblyGuid As String
        Get
            Dim v_Assembly As Assembly = GetType(AssemblyInformation).Assembly
            Dim v_Guid As GuidAttribute = CType(Attribute.GetCustomAttribute(v_Assembly, GetType(GuidAttribute)), GuidAttribute)
            If (v_Guid IsNot Nothing) Then Return v_Guid.Value
            Return v_Assembly.GetName().Name
        End Get
    End Property

End Module

''' <summary>
''' Files that the loaded assemblies carry as embedded resources.
''' </summary>
Public Module EmbeddedAssemblies

    ''' <summary>
    ''' Copies the first embedded resource named like the file (a schema, for one) to the temporary
    ''' folder and returns the copy's URI; a name that no resource carries comes back as it was.
    ''' </summary>
    Public Function RetrieveEmbeddedAssembly(ByVal fileName As String) As String
        Dim name As String = IO.Path.GetFileName(fileName)
        For Each v_Assembly As Assembly In AppDomain.CurrentDomain.GetAssemblies()
            If v_Assembly.IsDynamic Then Continue For
            For Each resourceName As String In v_Assembly.GetManifestResourceNames()
                If resourceName.Equals(name, StringComparison.OrdinalIgnoreCase) OrElse resourceName.EndsWith("." & name, StringComparison.OrdinalIgnoreCase) Then
                    Dim copy As String = IO.Path.Combine(IO.Path.GetTempPath(), resourceName)
                    Using resource As IO.Stream = v_Assembly.GetManifestResourceStream(resourceName), target As IO.Stream = IO.File.Create(copy)
                        resource.CopyTo(target)
                    End Using
                    Return New Uri(copy).AbsoluteUri
                End If
            Next
        Next
        Return fileName
    End Function

End Module
