' Serializable collection of FileItem entries; all behaviour comes from EngineCollectionBase.
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary
Namespace DataAssetEngine
<Serializable()> _
Public Class FileItems
    Inherits EngineCollectionBase(Of FileItem)

End Class
End Namespace
