' Common base for the XSD schema builders; DataXSDPropertiesConverter controls how they appear in
' the property grid. The TryParse overloads accept URI text of any of the three XSD kinds and
' rebuild it as the kind that the caller's ByRef variable asks for. A schema URI recorded as a
' write target can therefore be reopened as a read target, and the reverse.
Imports System.ComponentModel
Imports MIROVAN.DataURIHelper.DataURIComponentHelper
Imports MIROVAN.DataURIHelper.DataURIScheme

Imports System.Xml.Schema

Namespace DataURIHelper
    <TypeConverter(GetType(DataXSDPropertiesConverter)), Serializable()> _
    Public Class DataXSDBuilder
        Inherits DataURIBuilder


        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.new(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

        ''' <summary>
        ''' Shadows the base TryParse so the result is typed; the declared type of res selects the
        ''' overload.
        ''' </summary>
        Public Shadows Shared Function TryParse(ByVal source As String, ByRef res As DataXSDBuilder) As Boolean
            If source Is Nothing Then
                Return False
            End If
            ' The general base parser decides which builder type the text denotes. Any result that
            ' is not an XSD builder is rejected, and res is left as the caller passed it.
            Dim b As DataURIBuilder = Nothing
            If DataURIBuilder.TryParse(source, b) Then
                If Not (TypeOf (b) Is DataXSDBuilder Or TypeOf (b) Is DataXSDBuilderRead Or TypeOf (b) Is DataXSDBuilderWrite) Then
                    Return False
                End If
                ' The URI is rebuilt from the parsed scheme, the escaped data part and the
                ' parameter string, then given to the target constructor. For example, text that
                ' parses as DataXSDBuilderWrite comes back as a DataXSDBuilder with the same
                ' scheme, data and parameters.
                Dim parms As String = b.getParameters()
                res = New DataXSDBuilder(b.scheme & ParameterSeparator & Uri.EscapeUriString(b.Data) & parms)
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Same steps as above, except that the rebuilt text becomes a DataXSDBuilderRead.
        ''' </summary>
        Public Shadows Shared Function TryParse(ByVal source As String, ByRef res As DataXSDBuilderRead) As Boolean
            If source Is Nothing Then
                Return False
            End If
            Dim b As DataURIBuilder = Nothing
            If DataURIBuilder.TryParse(source, b) Then
                If Not (TypeOf (b) Is DataXSDBuilder Or TypeOf (b) Is DataXSDBuilderRead Or TypeOf (b) Is DataXSDBuilderWrite) Then
                    Return False
                End If
                Dim parms As String = b.getParameters()
                res = New DataXSDBuilderRead(b.scheme & ParameterSeparator & Uri.EscapeUriString(b.Data) & parms)
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Same steps again, this time producing a DataXSDBuilderWrite.
        ''' </summary>
        Public Shadows Shared Function TryParse(ByVal source As String, ByRef res As DataXSDBuilderWrite) As Boolean
            If source Is Nothing Then
                Return False
            End If
            Dim b As DataURIBuilder = Nothing
            If DataURIBuilder.TryParse(source, b) Then
                If Not (TypeOf (b) Is DataXSDBuilder Or TypeOf (b) Is DataXSDBuilderRead Or TypeOf (b) Is DataXSDBuilderWrite) Then
                    Return False
                End If
                Dim parms As String = b.getParameters()
                res = New DataXSDBuilderWrite(b.scheme & ParameterSeparator & Uri.EscapeUriString(b.Data) & parms)
                Return True
            End If
            Return False
        End Function


    End Class

End Namespace
