Imports System.Xml.Serialization

''' <summary>
''' The Data Table Mapping Column Collection
''' </summary>
<Serializable()>
<XmlRoot("DataMappingColumns")>
<XmlType(TypeName:="DataMappingColumns")>
Public Class DataMappingColumns
    Inherits UtilityLibrary.EngineCollectionBase(Of DataMappingColumn)

    ''' <summary>
    ''' Table Collection
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Columns of the given Data Mapping.
    ''' </summary>
    Public Sub New(ByVal Mapping As DataMapping)
        m_Mapping = Mapping
    End Sub

    <NonSerialized()> Private m_Mapping As DataMapping

End Class
