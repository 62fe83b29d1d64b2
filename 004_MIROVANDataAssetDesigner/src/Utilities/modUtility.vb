Imports MIROVAN.DataAssetDesigner
Namespace Global.Utilities
    Friend Module modUtility
        ''' <summary>
        ''' The A alias must stay paired with Ansi so strings marshal as ANSI. On the Win32 contract
        ''' the return is an error code, zero on success, and remoteNameLength carries the buffer
        ''' size in characters, sent back as the needed size when too small.
        ''' </summary>
        Public Declare Ansi Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal localName As String, ByVal remoteName As String, ByRef remoteNameLength As Integer) As Integer

        ''' <summary>
        ''' value is ByRef, so the callee may overwrite the caller's variable; a literal or
        ''' expression argument loses any change.
        ''' </summary>
        Public Function ShowInput(ByRef value As String, Optional ByVal text1 As String = "", Optional ByVal text2 As String = "", Optional ByVal text3 As String = "", Optional ByVal text4 As String = "", Optional ByVal owner As Form = Nothing) As DialogResult
            Return Nothing
        End Function

        ''' <summary>
        ''' flag sits between text3 and text4 here, unlike ShowInput, so positional callers must not
        ''' swap the argument order.
        ''' </summary>
        Public Function ShowInputEx(ByRef value As String, Optional ByVal text1 As String = "", Optional ByVal text2 As String = "", Optional ByVal text3 As String = "", Optional ByVal flag As Boolean = True, Optional ByVal text4 As String = "", Optional ByVal owner As Form = Nothing, Optional ByVal text5 As String = "") As DialogResult
            Return Nothing
        End Function

        ''' <summary>
        ''' flag defaults to True when omitted.
        ''' </summary>
        Public Function ShowInputSimple(ByRef value As String, Optional ByVal text1 As String = "", Optional ByVal flag As Boolean = True) As DialogResult
            Return Nothing
        End Function

        ''' <summary>
        ''' These helpers take Object so any value, Nothing included, can be passed without
        ''' conversion.
        ''' </summary>
        Public Function GetText(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function GetValueText(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function GetDisplayText(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function GetPlainText(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function IsValid(ByVal value As Object) As Boolean
            Return True
        End Function

        Public Function GetUri(ByVal value As Object) As Uri
            Return Nothing
        End Function

        Public Function HasValue(ByVal value As Object) As Boolean
            Return True
        End Function

        Public Function IsEmptyValue(ByVal value As Object) As Boolean
            Return True
        End Function

        Public Function IsValidCode(ByVal value As Integer) As Boolean
            Return True
        End Function

        Public Function GetName(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function GetPath(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function GetTitle(ByVal value As Object) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Long lets sizes past Integer.MaxValue, 2,147,483,647, pass without overflow.
        ''' </summary>
        Public Function FormatLength(ByVal value As Long) As String
            ' 512 gives "512 bytes", 1536 gives "1.5 KB", 1048576 gives "1 MB".
            Dim units() As String = {"bytes", "KB", "MB", "GB", "TB"}
            Dim size As Double = value
            Dim unit As Integer = 0
            While size >= 1024 AndAlso unit < units.Length - 1
                size /= 1024
                unit += 1
            End While
            Return size.ToString("0.##") & " " & units(unit)
        End Function

        Public Sub SetValue(ByVal target As Object, ByVal value As Object)
        End Sub

        Public Function ReadText(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function ReadBytes(ByVal value As Object) As Byte()
            Return Nothing
        End Function

        Public Sub WriteText(ByVal target As Object, ByVal value As Object, Optional ByVal text1 As String = "")
        End Sub

        Public Sub WriteValue(ByVal target As Object, ByVal value As Object, Optional ByVal text1 As String = "")
        End Sub

        Public Function IsMatch(ByVal value1 As Object, ByVal value2 As Object) As Boolean
            Return True
        End Function

        Public Function GetKey(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function GetCaption(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function GetDefaultText() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' The encode and decode helpers share an optional flag that defaults to False.
        ''' </summary>
        Public Function EncodeText(ByVal value As Object, Optional ByVal flag As Boolean = False) As String
            Return Nothing
        End Function

        Public Function DecodeText(ByVal value As Object, Optional ByVal flag As Boolean = False) As String
            Return Nothing
        End Function

        Public Function EncodeBytes(ByVal value As Object, Optional ByVal flag As Boolean = False) As Byte()
            Return Nothing
        End Function

        Public Function DecodeBytes(ByVal value As Object, Optional ByVal flag As Boolean = False) As Byte()
            Return Nothing
        End Function
    End Module
End Namespace
