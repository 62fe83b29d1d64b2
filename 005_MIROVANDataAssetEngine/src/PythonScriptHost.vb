' Runs Python text through one IronPython engine against a single scope that lives as long as the
' object, so variables set with RegisterVariable or assigned by one Execute call are visible to
' later calls. The constructor points the runtime's standard output at an in-memory stream, and
' GetOutput decodes everything printed since then as UTF-8. ScriptTrace creates that stream and is
' reached only from the constructor, so after ClearOutput or Dispose GetOutput returns empty text.
' Script failures reach callers as DataScriptError.
Imports Microsoft.Scripting.Hosting
Imports IronPython.Hosting
Imports System.ComponentModel
Imports Microsoft.Scripting
Imports System.Xml

<LicenseProvider(GetType(LicenseProviderGeneralPublicV3))>
Public Class PythonScriptHost

    Implements IDisposable

    Private FEng As ScriptEngine
    Private FScope As ScriptScope


    Private FStream As System.IO.MemoryStream
    Private SReader As System.IO.StreamWriter

    Shared Sub New()
        LicenseManager.Validate(GetType(PythonScriptHost))
    End Sub

    Public Sub New()
        Me.FEng = Python.CreateEngine()
        Me.FScope = Me.FEng.CreateScope()
        BuildTrace()
    End Sub


    Public Sub Dispose() Implements System.IDisposable.Dispose
        ClearOutput()
        Return
    End Sub

    Public ReadOnly Property Scope As ScriptScope
        Get
            Return Me.FScope
        End Get
    End Property


    Public Function GetOutput() As String
        If (Not Me.FStream Is Nothing) Then
            ' The writer buffers text, so it is flushed before reading; ToArray returns every byte
            ' written since the stream was made, not only new output.
            Me.SReader.Flush()
            Me.FStream.Flush()
            Return System.Text.Encoding.UTF8.GetString(Me.FStream.ToArray)
        Else
            Return ""
        End If
    End Function

    Public Sub ClearOutput()
        If (Not Me.FStream Is Nothing) Then
            Me.FStream.Flush()
            Me.FStream.Close()
            Me.FStream = Nothing
        End If

        Return
    End Sub

    Private Sub ScriptTrace()
        If (Not Me.FStream Is Nothing) Then
            ClearOutput()
        End If

        Me.FStream = New System.IO.MemoryStream
        Me.SReader = New System.IO.StreamWriter(Me.FStream)

        Me.FStream.Flush()
        ' Both the raw stream and its writer are handed to the runtime, which routes the scripts'
        ' print output to them.
        Me.FScope.Engine.Runtime.IO.SetOutput(Me.FStream, Me.SReader)
        Return
    End Sub

    Private Sub BuildTrace()
        ' What the scripts print is captured for GetOutput.
        ScriptTrace()
    End Sub

    Private Shared Function OutputAs(ByVal value As Object) As String
        If (TypeOf value Is XElement Or TypeOf value Is XmlNode) Then
            Return value.ToString
        ElseIf (TypeOf value Is Date Or TypeOf value Is DateTime) Then
            Return CType(value, Date).ToString("s")
        Else
            Return Xml.XmlConvert.ToString(value)
        End If
    End Function

    Public Sub RegisterVariable(ByVal name As String, ByVal variable As Object)
        Me.FScope.SetVariable(name, variable)
        Return
    End Sub


    Public Function Execute(ByVal Script As String) As Object
        Try
            If (Script Is Nothing) Then Return Nothing
            If (Script.Trim = "") Then Return Nothing

            Return Me.FEng.Execute(Script, Me.FScope)


        Catch aex As System.Reflection.AmbiguousMatchException
            Dim NameInvalid As New List(Of String)
            ' Lists each scope variable name that holds any character other than a letter or
            ' digit; for example, 'row_1' is listed because of its underscore.
            For Each s As String In (From sx As String In FScope.GetVariableNames Let n As Char() = sx.ToCharArray Where Not n.All(Function(x As Char) Char.IsLetterOrDigit(x)) Select sx)
                NameInvalid.Add(s)
            Next

            Throw New DataScriptError(0, vbNewLine & aex.ToString & vbNewLine & vbNewLine & "Invalid characters contained in the variable name(s): " & String.Join("; ", NameInvalid))

        Catch ex As Exception
            ' Every other failure keeps only its message, so the original exception type and stack
            ' trace do not reach the caller.
            Throw New DataScriptError(0, ex.Message)

        End Try

        Return Nothing
    End Function

    Public Function Validate(ByVal Script As String) As Boolean
        If (Script Is Nothing) Then Return False
        If (Script Is "") Then Return False

        ' True when the script compiles; a syntax error makes it False.
        Try
            ' Compiling as statements checks syntax without running code or touching the scope;
            ' exceptions other than SyntaxErrorException propagate.
            Me.FEng.CreateScriptSourceFromString(Script, SourceCodeKind.Statements).Compile()
        Catch ex As SyntaxErrorException
            Return False
        End Try
        Return True
    End Function

End Class
