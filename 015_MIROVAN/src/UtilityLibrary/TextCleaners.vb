' Collection of TextCleaner items with all behaviour inherited from EngineCollectionBase; XML
' serialization names both its type and root element TextCleaners.
Namespace UtilityLibrary
	<Serializable()> _
	<System.Xml.Serialization.XmlType(TypeName:="TextCleaners")> _
	<System.Xml.Serialization.XmlRoot("TextCleaners")> _
	Public Class TextCleaners
		Inherits EngineCollectionBase(Of TextCleaner)
	End Class

End Namespace
