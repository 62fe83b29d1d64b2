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

End Class
