' Offers file functions to expressions. Each public shared function takes the evaluator's argument
' array, uses the first argument as a path, and reads or writes through System.IO or the helpers
' ReadTextFile, ReadFile and IO_WriteTextFile. IsTextFileExtension and FileReadBytes also have
' string overloads.
Imports MIROVAN.ExprEvalEngine.Objects
Imports System.Drawing.Imaging


Namespace [Function]
Public Class File
    Inherits FunctionDelegate


    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Public Sub New(ByVal name As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, delegate_, min_args, max_args)
    End Sub

    Public Sub New(ByVal name As String, ByVal description As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, [description], delegate_, min_args, max_args)
    End Sub

    Public Shared Function FileSize(ByVal args() As Object) As String
        ' FileInfo.Length is the size in bytes, returned as text; a missing file, or a directory
        ' path, throws FileNotFoundException.
        Return (CStr(New [System].IO.FileInfo(CStr(args(0))).Length))
    End Function

    Public Overloads Shared Function IsTextFileExtension(ByVal args() As Object) As Boolean
        Return IsTextFileExtension(CStr(args(0)))
    End Function

    Public Overloads Shared Function IsTextFileExtension(ByVal s As String) As Boolean
        ' True when the extension of s is one of the ExcelDirExtensions, ignoring case.
        ' A null s or a name without an extension gives False.
        Dim ext As String = [System].IO.Path.GetExtension(s)
        ' Both the list and the extension are wrapped in semicolons so only whole entries match.
        ' Were the list .csv;.txt, then .CSV would match but .cs would not, since ;.cs; does not
        ' occur in ;.csv;.txt;.
        Return Not String.IsNullOrEmpty(ext) AndAlso (";" & ExcelDirExtensions & ";").IndexOf(";" & ext & ";", StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    Public Shared Function FileReadText(ByVal args() As Object) As String
        ' Exactly one argument, the file name, is accepted.
        If args.Length <> 1 Then _
        Throw New Exception("File read text expects filename")
        Return ReadTextFile(args(0))
    End Function

    Public Shared Function FileReadBytes(ByVal args() As Object) As Byte()
        If args.Length <> 1 Then _
        Throw New Exception("File read bytes expects filename")
        ' The whole file is loaded into memory at once.
        Return [System].IO.File.ReadAllBytes(args(0))
    End Function

    Public Shared Function FileReadBytes(ByVal s As String) As Byte()
        Return [System].IO.File.ReadAllBytes(s)
    End Function

    Public Shared Function FileWriteText(ByVal args() As Object) As Object
        Dim filename As String = CStr(args(0))
        Dim text As String = CStr(args(1))
        ' The third argument is required; it is passed as an Integer mode to IO_WriteTextFile
        ' along with the name and text.
        Dim mode As Integer = CInt(args(2))
        Return IO_WriteTextFile(filename, text, mode)
    End Function

    Public Shared Function FileReadExif(ByVal args() As Object) As String
        Return ReadFile(args(0))

    End Function

    Public Shared Function FileReadXLSX(ByVal args() As Object) As String
        Return args.GetType.ToString

    End Function

End Class
End Namespace
