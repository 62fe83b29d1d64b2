Imports System
Imports System.IO

''' <summary>
''' A utility class for working with CSV Data URIs.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class DataCSVBuilder : Inherits DataURIBuilderEncrypted

#Region " Consts "
    Public Const Default_Separator As Char = ","c
    Public Const Default_TextQualifier As Char = """"c
#End Region

#Region " Private Members "

    Private m_hasHeader As Boolean
    Private m_separator As Char
    Private m_tabDelimited As Boolean
    Private m_textQualifier As Char
    Private m_hasParameters As Boolean

#End Region

#Region " Constructor(s) "
    ''' <summary>
    ''' Instantiate a new CSV Data URI.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Instantiate a new CSV Data URI based upon the "data" parameter
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal data As String)
        MyBase.New(data)
    End Sub

    ''' <summary>
    ''' Instantiate a new CSV Data URI based upon a valid "data" URI
    ''' </summary>
    ''' <param name="data">URI with a "data" protocol.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal data As Uri)
        MyBase.New(data)
    End Sub

#End Region

#Region " Public Property(ies) "
    ''' <summary>
    ''' Gets or sets the Data CSV URI File.  Output data will be to this file, input data will be from this file.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DisplayName("File")> _
    <System.ComponentModel.Description("The File resource referenced by the URI.")> _
    <System.ComponentModel.Category("Location")> _
    <System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)> _
    Public Overrides Property File() As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the Data CSV has a Column Header.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DisplayName("Has Header")> _
    <System.ComponentModel.Description("The CSV or Text Data has a Column Header.")> _
    <System.ComponentModel.Category("Data CSV")> _
    <System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)> _
    Public Property HasHeader() As Boolean
        Get
            Return m_hasHeader
        End Get
        Set(ByVal value As Boolean)
            m_hasHeader = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Data CSV spearator.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DisplayName("Separator")> _
    <System.ComponentModel.Description("The CSV Data Character Separator.")> _
    <System.ComponentModel.Category("Data CSV")> _
    <System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)> _
    Public Property Separator() As Char
        Get
            Return m_separator
        End Get
        Set(ByVal value As Char)
            m_separator = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether the Data CSV is tab delimited.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DisplayName("Tab Delimited")> _
    <System.ComponentModel.Description("The CSV or Text Data is Tab Delimited.")> _
    <System.ComponentModel.Category("Data CSV")> _
    <System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)> _
    Public Property TabDelimited() As Boolean
        Get
            Return m_tabDelimited
        End Get
        Set(ByVal value As Boolean)
            m_tabDelimited = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Data CSV Text Qualifier.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DisplayName("Text Qualifier")> _
    <System.ComponentModel.Description("The CSV Data Text Qualifier.")> _
    <System.ComponentModel.Category("Data CSV")> _
    <System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)> _
    Public Property TextQualifier() As Char
        Get
            Return m_textQualifier
        End Get
        Set(ByVal value As Char)
            m_textQualifier = value
        End Set
    End Property
#End Region

#Region " Public Shared Method(s) "

    Public Shared Function Parse(ByVal data As String) As DataCSVBuilder
        Return New DataCSVBuilder(data)
    End Function

#End Region

#Region " Public Method(s) "
    Public Overrides Sub SetDefaults()
        MyBase.SetDefaults()
        m_hasHeader = False
        m_separator = Default_Separator
        m_tabDelimited = False
        m_textQualifier = Default_TextQualifier
    End Sub

    Public Overrides Sub SetData(ByVal data As String)
        MyBase.SetData(data)
        For Each item As String In data.Split(CChar(paramURISplit)).Skip(1)
            Dim args() As String = item.Split(CChar(paramEq))
            Select Case args(0)
                Case "hasheader"
                    m_hasHeader = Boolean.Parse(args(1))
                Case "separator"
                    m_separator = ChrW(Integer.Parse(args(1)))
                Case "tabdelimited"
                    m_tabDelimited = Boolean.Parse(args(1))
                Case "textqualifier"
                    m_textQualifier = ChrW(Integer.Parse(args(1)))
            End Select
        Next
    End Sub

    Public Function GetURI(ByVal data As String) As String
        Me.SetData(data)
        Return Me.GetBuilder()
    End Function
#End Region

#Region " Public Function(s)"

    Public Overrides Function GetParameters() As String
        Dim s As String = MyBase.GetParameters()
        ' The separator and qualifier go as character codes: ";" or "=" would split the string.
        If m_hasHeader Then s &= paramValQ & "hasheader" & paramEq & "true"
        If m_separator <> Default_Separator Then s &= paramValQ & "separator" & paramEq & AscW(m_separator).ToString
        If m_tabDelimited Then s &= paramValQ & "tabdelimited" & paramEq & "true"
        If m_textQualifier <> Default_TextQualifier Then s &= paramValQ & "textqualifier" & paramEq & AscW(m_textQualifier).ToString
        Return s
    End Function

    Public Shared Function HasParams(ByVal uri As String) As Boolean
        Return uri IsNot Nothing AndAlso uri.Contains(";")
    End Function
#End Region

End Class
