' Stand-in for COM activation, which this machine lacks: Visual Basic's CreateObject asks the
' Windows registry for the ProgId. This CreateObject, in the MIROVAN namespace where the callers'
' code lives, makes the class of a loaded assembly (the stand-ins in stubs/ among them) whose
' ProgId attribute or full name fits, and hands any other name on to Visual Basic's CreateObject.
Namespace MIROVAN

    Public Module ComObjects

        Public Function CreateObject(ByVal ProgId As String, Optional ByVal ServerName As String = "") As Object
            For Each assembly As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                If assembly.IsDynamic Then Continue For
                Dim types() As Type
                Try
                    types = assembly.GetTypes()
                Catch ex As Reflection.ReflectionTypeLoadException
                    types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
                End Try
                For Each candidate As Type In types
                    Dim attribute As Runtime.InteropServices.ProgIdAttribute = DirectCast(System.Attribute.GetCustomAttribute(candidate, GetType(Runtime.InteropServices.ProgIdAttribute), False), Runtime.InteropServices.ProgIdAttribute)
                    If (attribute IsNot Nothing AndAlso String.Equals(attribute.Value, ProgId, StringComparison.OrdinalIgnoreCase)) OrElse String.Equals(candidate.FullName, ProgId, StringComparison.Ordinal) Then
                        Return Activator.CreateInstance(candidate)
                    End If
                Next
            Next
            Return Interaction.CreateObject(ProgId, ServerName)
        End Function

    End Module

End Namespace
