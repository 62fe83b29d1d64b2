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
