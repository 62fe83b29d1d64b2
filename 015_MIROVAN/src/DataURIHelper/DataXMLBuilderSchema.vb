' Base class for the XML read and write builders. It declares the XMLDataTypes choice and two grid
' properties that both builders share. Neither property keeps any state: HasSchema always reports
' True, XMLDataType always reports the zero member, and both setters discard the value they are
' given.
Imports System.ComponentModel
Imports MIROVAN.DataURIHelper.DataURIScheme

Namespace DataURIHelper
    <Serializable()> _
    Public Class DataXMLBuilderSchema
        Inherits DataXMLBuilderBase

        Private _hasSchema As Boolean
        Private _xmlDataType As XMLDataTypes

        ''' <summary>
        ''' The values are explicit so the numeric form stays stable; XML_Automatic is zero and is
        ''' therefore the default of any uninitialized XMLDataTypes.
        ''' </summary>
        Public Enum XMLDataTypes
            XML_Automatic = 0
            XML_Data_Set = 1
            XML_Document = 2
        End Enum

        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.new(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

        'Get/Set whether or not the XML Data has a Schema
        <Category("Data XML"), Description("The XML Data has a Schema."), DisplayName("Has Schema"), RefreshProperties(RefreshProperties.All)> Public Property HasSchema As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
                Exit Property
            End Set
        End Property

        'determines whether the XMLData will be displayed as a Dataset/Document
        <Category("Data XML"), Description("The XML Data Type either as a Dataset or XML Document."), DisplayName("Data Type"), RefreshProperties(RefreshProperties.All)> Public Property XMLDataType As XMLDataTypes
            Get
                ' Nothing converts to the enum's zero value, so callers get XML_Automatic.
                Return Nothing
            End Get
            Set(value As XMLDataTypes)
                Exit Property
            End Set
        End Property

    End Class
End Namespace
