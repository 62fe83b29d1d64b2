' Describes an XLS file source as a data URI: the scheme, a ":", the file path, then option
' segments for column naming and for whether the data has a header row. SetData strips the scheme,
' resets options through SetDefaults, takes the first segment as File and reads the known keys
' from every segment. GetParameters writes back only options that differ from their defaults, so
' GetBuilder output parses back to the same values. GetURI swaps the placeholder file name in the
' URI text for a given file.
Option Strict On
Option Explicit On
Option Infer On

Imports System.ComponentModel

<Serializable(),
  LicenseProvider(GetType(MIROVAN.DataURIHelper.ComponentsLicenseProvider))> _
Public Class DataXLSBuilderRead
    Inherits DataURIBuilder

    Shared Sub New()
        LicenseManager.Validate(GetType(DataXLSBuilderRead))
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a new DataXLSBuilderRead instance based on the specified string.
    ''' </summary>
    ''' <param name="value">The URI string used to construct the DataXLSBuilderRead.</param>
    Public Sub New(ByVal value As String)
        MyBase.New(value)
    End Sub

    ''' <summary>
    ''' Creates a new <see cref="DataXLSBuilderRead"/> instance with the specified <see cref="T:System.Uri"/> instance.
    ''' </summary>
    ''' <param name="uri">A <see cref="T:System.Uri"/>.</param>
    Public Sub New(ByVal uri As Uri)
        MyBase.New(uri)
        ' The base sets no defaults from a Uri, so HasHeader starts at its default here.
        Me.HasHeader = DataXLSBuilderRead.defHasHeader
    End Sub

    <Description("The File resource referenced by the URI."), Category("Location"), OpenFile(), DisplayName("File"), FileDialogFilter("XLS files (*.xls)|*.xls|All files (*.*)|*.*"), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All)>
    Public Overrides Property File() As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property

    ''' <summary>
    ''' Determines if the Data has Headers.
    ''' </summary>
    ''' <value>
    ''' Sets if the Data is to contains Headers
    ''' Defaults to <c>true</c>
    ''' </value>
    <RefreshProperties(RefreshProperties.All), _
    Category("Data XLS"), _
    DisplayName("Has Header"), _
    Description("Data has Column Headers.")> _
    Public Property HasHeader() As Boolean
        Get
            Return _HasHeader
        End Get
        Set(ByVal value As Boolean)
            _HasHeader = value
        End Set
    End Property
    Private _HasHeader As Boolean

#Region " Shared Code "

    ''' <summary>
    ''' Visual Basic Replace swaps every occurrence of "Default.xls" in the URI text, e.g. a text
    ''' ending in Default.xls with filename "Q1.xls" ends in Q1.xls instead. A text without the
    ''' placeholder comes back unchanged.
    ''' </summary>
    Public Overloads Function GetURI(ByVal filename As String) As String
        Return Replace(Me.URI.ToString, defFile, filename)
    End Function

    Public Overrides Function GetBuilder() As String
        ' The scheme, the ":" that SetData skips, the file path, then the options from
        ' GetParameters.
        Dim s As String = DataURIBuilder.schemeDataURI & ":" & Me.File & Me.GetParameters()

        Return s
    End Function

    Public Shared Function Parse(ByVal value As String) As DataXLSBuilderRead
        Dim uri As New DataXLSBuilderRead(value)

        uri.SetData(value)
        Return uri
    End Function

    ''' <summary>
    ''' Resets the column options and HasHeader but not File; SetData assigns File right after
    ''' calling this.
    ''' </summary>
    Public Overrides Sub SetDefaults()
        UserColumnNames(True)
        UserColumnNamesCasing(DataURIBuilder.CasingTypes.None)
        UserColumnNamesPrefix(String.Empty)
        UserColumnsIndex(True)

        Me.HasHeader = DataXLSBuilderRead.defHasHeader
    End Sub

    Public Overrides Sub SetData(ByVal value As String)
        If (value.StartsWith(DataURIBuilder.schemeDataURI)) Then value = value.Substring(DataURIBuilder.schemeDataURI.Length + 1)

        Me.SetDefaults()

        Dim param() As String = value.Split(CChar(DataURIBuilder.paramURISplit))
        Dim args() As String
        ' The first segment is the file path.
        Me.File = param(0)

        ' The loop starts at segment 0, so the file path also goes through the key match. It is
        ' acted on only if its text before the first "=" equals one of the keys.
        Dim i As Integer, m As Integer = param.Length
        While (i < m)
            ' Without a count limit, args(1) holds only the text up to a second "=", so
            ' "columnnamesprefix=a=b" sets the prefix to "a". A known key with no "=" throws
            ' IndexOutOfRangeException.
            args = param(i).Split(CChar(DataURIBuilder.paramEq))

            Select Case (args(0))
                Case "columnnames"
                    UserColumnNames(Boolean.Parse(args(1)))
                Case "columnnamescasing"
                    UserColumnNamesCasing(CType([Enum].Parse(GetType(CasingTypes), args(1), True), CasingTypes))
                Case "columnnamesprefix"
                    UserColumnNamesPrefix(args(1))
                Case "columnsindex"
                    UserColumnsIndex(Boolean.Parse(args(1)))

                Case "hasheader"
                    Me.HasHeader = Boolean.Parse(args(1))
            End Select

            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Starts from an empty string and adds one pair, prefixed with paramValQ, for each option that
    ''' differs from its default. For example, with all defaults except HasHeader False, it returns
    ''' paramValQ &amp; "hasheader" &amp; paramEq &amp; "false".
    ''' </summary>
    Public Function GetParameters() As String
        Dim s As String = Space(0)

        If (Not (Me.defColumnNames.Equals(Me.UserColumnNames))) Then
            s &= DataURIBuilder.paramValQ & "columnnames" & DataURIBuilder.paramEq & Me.UserColumnNames.ToString.ToLower
        End If

        If (Not (DataURIBuilder.defNamesCasing.Equals(Me.UserColumnNamesCasing))) Then
            s &= DataURIBuilder.paramValQ & "columnnamescasing" & DataURIBuilder.paramEq & Me.UserColumnNamesCasing.ToString.ToLower
        End If

        If (Not (DataURIBuilder.defNamesPrefix.Equals(Me.UserColumnNamesPrefix))) Then
            s &= DataURIBuilder.paramValQ & "columnnamesprefix" & DataURIBuilder.paramEq & Me.UserColumnNamesPrefix.ToString
        End If

        If (Not (DataURIBuilder.defColumnsIndex.Equals(Me.UserColumnsIndex))) Then
            s &= DataURIBuilder.paramValQ & "columnsindex" & DataURIBuilder.paramEq & Me.UserColumnsIndex.ToString.ToLower
        End If

        If (Not (DataXLSBuilderRead.defHasHeader.Equals(Me.HasHeader))) Then
            s &= DataURIBuilder.paramValQ & "hasheader" & DataURIBuilder.paramEq & Me.HasHeader.ToString.ToLower
        End If

        Return s
    End Function

    ''' <summary>
    ''' True is the default, so only a False HasHeader is ever written, and a string without
    ''' hasheader reads back as True.
    ''' </summary>
    Private Const defHasHeader As Boolean = True

    ''' <summary>
    ''' Defers to DataURIBuilder.HasParams, then strips the scheme and looks for "hasheader=" as a
    ''' substring.
    ''' </summary>
    Public Shared Function HasParams(ByVal value As String) As Boolean
        If DataURIBuilder.HasParams(value) Then
            Return True
        End If

        If (value.StartsWith(DataURIBuilder.schemeDataURI)) Then value = value.Substring(DataURIBuilder.schemeDataURI.Length + 1)
        Return value.Contains("hasheader=")
    End Function

    ''' <summary>
    ''' Placeholder file name that GetURI replaces in the URI text.
    ''' </summary>
    Private Const defFile As String = "Default.xls"

#End Region

End Class
