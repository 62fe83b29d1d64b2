Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    ''' <summary>
    ''' a Collection of Data Mapping Columns
    ''' </summary>
    <Serializable(), XmlType("DataMappingColumns"), XmlRoot("DataMappingColumns")> _
    Public Class DataMappingColumns
        Inherits EngineCollectionBase(Of DataMappingColumn)

    End Class

End Namespace
