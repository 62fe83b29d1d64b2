' Defines a serializable output item that can be switched on or off (on by default) and ranked by
' execution order (zero by default), plus a typed collection of those items that serializes to XML
' under the element name DataOutputItems. A third class is a collection of DataOutput objects that
' adds search, bulk-load and connection-closing entry points on top of its engine base collection.
' It also keeps a private per-instance search-cancellation flag.
Imports System.Xml.Serialization

Namespace DataAssetEngine
    <Serializable()>
    Public Class DataOutputItem
        Inherits MIROVAN.UtilityLibrary.EngineClassBase

#Region "Constructors"
        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal DataSourceGUID As String)
            MyBase.New()
        End Sub
#End Region

#Region "Properties"
        Public Property DataOutputGUID As String
        ''' <summary>
        ''' Initialized to True, so an item is enabled when it is newly constructed and when
        ''' deserialized XML omits this element, because the serializer only assigns elements that
        ''' are present.
        ''' </summary>
        Public Property Enabled As Boolean = True
        ''' <summary>
        ''' Items that never set an order all share zero, so their relative order depends on whoever
        ''' sorts the collection.
        ''' </summary>
        Public Property ExecutionOrder As Integer = 0


#End Region

    End Class

    ''' <summary>
    ''' XmlType and XmlRoot both use the same name, so the collection gets the DataOutputItems
    ''' element name whether it is serialized on its own or nested inside another type.
    ''' </summary>
    <Serializable()>
    <XmlType("DataOutputItems")>
    <XmlRoot("DataOutputItems")>
    Public Class DataOutputItems
        Inherits MIROVAN.UtilityLibrary.EngineCollectionBase(Of DataOutputItem)


#Region "Constructors"
        Public Sub New()
            MyBase.New
        End Sub

#End Region


#Region "Methods"
        Public Function GetEnabledCount() As Integer
            Return 0
        End Function

#End Region

    End Class

    <Serializable()>
    Public Class DataOutputs
        Inherits MIROVAN.DataEngine.Core.EngineDataCollectionBase(Of DataOutput)

#Region "Constructors"
        Public Sub New()
            MyBase.New()
        End Sub

#End Region

#Region "Properties"
        Private _IsSearchCancelled As Boolean = False

#End Region

#Region "Public Methods"
        ''' <summary>
        ''' Cancel the Search regardless of the level of key searches being done.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub CancelSearch()
        End Sub


        Public Overloads Function LoadAll() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Optional parameters let callers pass only Criteria, and the match mode falls back to
        ''' Search_And; Overloads marks this as an overload by signature of the base collection's
        ''' search member.
        ''' </summary>
        Public Overloads Function Search(ByVal Criteria As String, Optional KeyValue As String = "", Optional ByVal SearchCriteria As SearchCriteria = SearchCriteria.Search_And) As DataOutputs
            Return Nothing
        End Function

        ''' <summary>
        ''' Declared with Overloads so it is selected by signature alongside any base-class
        ''' CloseConnections.
        ''' </summary>
        Public Overloads Function CloseConnections() As Boolean

            Return True

        End Function



#End Region

    End Class

End Namespace
