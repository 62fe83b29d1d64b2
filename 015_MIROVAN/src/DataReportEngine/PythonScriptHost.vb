' Hosts one IronPython engine with a single scope shared by all Execute calls, and captures script
' output in an in-memory buffer. The constructor sets the module search paths and redirects
' output. RegisterVariable seeds the scope, Execute runs code, Validate only compiles, and
' GetOutput and ClearOutput read or empty the captured text.
Imports Microsoft.Scripting
Imports Microsoft.Scripting.Hosting
Imports IronPython
Imports IronPython.Hosting
Imports IronPython.Runtime
Imports System.Runtime.Remoting.Contexts
Imports System.IO

Namespace DataReportEngine
Public Class PythonScriptHost
    Implements IDisposable

    Private pyEngine As ScriptEngine
    Private pyScope As ScriptScope

    Private MS As MemoryStream
    Private SWriter As StreamWriter

    Public Sub New()

        'CREATE PYTHON INSTANCE
        pyEngine = Python.CreateEngine()
        pyScope = pyEngine.CreateScope()

        'SET PYTHON LOCAL PATHS
        Dim Added As New List(Of String)

        ' Entries from the IronPythonPath environment variable are split on semicolons; only those
        ' naming an existing directory are kept below.
        Dim Paths() As String = Split(Environment.GetEnvironmentVariable("IronPythonPath"), ";"c)

        Dim currentDirectory As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)

        ' Libs\Python beside the running assembly, and its direct subfolders, come first in the
        ' search list.
        Dim IronPythonModulesScriptPath As String = Path.Combine(Path.Combine(currentDirectory, "Libs"), "Python")

        If Directory.Exists(IronPythonModulesScriptPath) Then

            Added.Add(IronPythonModulesScriptPath)
            Added.AddRange(Directory.GetDirectories(IronPythonModulesScriptPath))

        End If

        For Each p As String In Paths

            If Directory.Exists(p) Then

                Added.Add(p)

            End If

        Next

        ' Search paths are replaced only when something was found, so otherwise the engine keeps
        ' its defaults.
        If Added.Count > 0 Then

            pyEngine.SetSearchPaths(Added)

        End If

        'CREATE MEMORY I/O STREAM
        MS = New MemoryStream()

        'CREATE STREAM WRITER
        SWriter = New StreamWriter(MS)

        'SET MEMORY I/O STREAM
        pyEngine.Runtime.IO.SetOutput(MS, SWriter)

    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose

        'DISPOSE CLASS COMPONENTS

        If Not pyEngine Is Nothing Then pyEngine = Nothing

        If Not SWriter Is Nothing Then
            SWriter.Dispose()
            SWriter = Nothing
        End If

        If Not MS Is Nothing Then
            MS.Dispose()
            MS = Nothing
        End If

    End Sub

    Public ReadOnly Property Scope() As ScriptScope
        Get
            Return pyScope
        End Get
    End Property

    Public Function GetOutput() As String

        'READ BUFFER OUTPUT
        SyncLock MS

            ' Rebinding a fresh writer first pushes any buffered text into MS, so nothing written
            ' so far is missed by the read.
            Call ResetOutputWriter()

            MS.Seek(0, SeekOrigin.Begin)

            ' The reader, like each replaced writer, is never disposed, because disposing it would
            ' close MS, which the engine still writes to.
            Dim StreamRdr As StreamReader

            'READ STANDARD OUTPUT
            StreamRdr = New StreamReader(MS)

            ' Reading from position 0 returns all text since the last ClearOutput, not just since
            ' the last GetOutput; later output is appended at the end.
            GetOutput = StreamRdr.ReadToEnd

            'DISPOSE MEMORY BUFFER
            StreamRdr = Nothing

            SWriter.Flush()

        End SyncLock

    End Function

    Public Sub ClearOutput()

        'WRITE BUFFER OUTPUT
        SyncLock MS

            Call ResetOutputWriter()

            'EMPTY MEMORY BUFFER
            MS.SetLength(0)

        End SyncLock

    End Sub

    Private Sub ResetOutputWriter()

        SWriter.Flush()
        SWriter = New StreamWriter(MS)
        SWriter.AutoFlush = True
        pyEngine.Runtime.IO.SetOutput(MS, SWriter)

    End Sub

    ''' <summary>
    ''' Maps a value's runtime type name to one of six labels; Nothing or any other type gives an
    ''' empty string.
    ''' </summary>
    Private Shared Function GetTypeName(value As Object) As String

        If value IsNot Nothing Then

            Dim _Name As String = value.GetType().Name

            Select Case _Name
                Case GetType(Integer).Name
                    Return "Int"
                Case GetType(Single).Name
                    Return "Float"
                Case GetType(Double).Name
                    Return "Double"
                Case GetType(Boolean).Name
                    Return "Boolean"
                Case GetType(Date).Name
                    Return "Date"
                Case GetType(String).Name
                    Return "String"
            End Select

        End If

        Return String.Empty

    End Function

    Public Sub RegisterVariable(Name As String, Value As Object)

        'REGISTER VARIABLE
        If pyScope.ContainsVariable(Name) Then

            pyScope.RemoveVariable(Name)

        End If

        ' The existing variable is already gone, so an unsupported value leaves Name unset: a Long
        ' 5 gives "Int64", no label matches, and nothing is set.
        Select Case GetTypeName(Value)
            Case "Int"
                pyScope.SetVariable(Name, CInt(Value))
            Case "Float"
                pyScope.SetVariable(Name, CSng(Value))
            Case "Double"
                pyScope.SetVariable(Name, CDbl(Value))
            Case "Boolean"
                pyScope.SetVariable(Name, CBool(Value))
            Case "Date"
                pyScope.SetVariable(Name, CDate(Value))
            Case "String"
                pyScope.SetVariable(Name, CStr(Value))
        End Select

    End Sub

    Public Function Execute(Code As String) As Object

        ' Runs in the shared scope, so variables set here or through RegisterVariable stay visible
        ' to later calls.
        Return pyEngine.Execute(Code, pyScope)

    End Function

    Public Function Validate(Code As String) As Boolean

        Dim pyDocument As ScriptSource = pyEngine.CreateScriptSourceFromString _
                        (Code, SourceCodeKind.File)

        Try
            ' Compiles without running; only a syntax error yields False, and other exceptions
            ' reach the caller.
            Return pyDocument.Compile IsNot Nothing
        Catch ex As SyntaxErrorException
            Return False
        End Try

    End Function

End Class
End Namespace
