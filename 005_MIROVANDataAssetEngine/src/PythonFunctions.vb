' Lists the callable public members of Python's math module, building a new IronPython engine and
' importing the module on every call, so nothing is cached between calls.
Imports System.ComponentModel
Imports System.ServiceModel.Syndication

<LicenseProvider(GetType(LicenseProviderGeneralPublicV3))>
Public Class PythonFunctions
    Private FReturn As List(Of String)

    Shared Sub New()
        LicenseManager.Validate(GetType(PythonFunctions))
    End Sub

    Public Sub New()

        Return
    End Sub

    Public Shared Function GetFunctions() As List(Of String)
        ' The functions of the math module that the scripts' engine offers, by name.
        Dim Engine As Microsoft.Scripting.Hosting.ScriptEngine = IronPython.Hosting.Python.CreateEngine()
        Dim MathModule As Microsoft.Scripting.Hosting.ScriptScope = IronPython.Hosting.Python.ImportModule(Engine, "math")
        ' Names that start with an underscore, and values that are not callable such as the
        ' constants pi and e, are dropped; the rest are sorted by name.
        Return MathModule.GetVariableNames().Where(Function(n) Not n.StartsWith("_") AndAlso Engine.Operations.IsCallable(MathModule.GetVariable(n))).OrderBy(Function(n) n).ToList()
    End Function

End Class
