' Serializable list of FileItem entries, with all of its list behaviour inherited from
' EngineCollectionBase.
Imports MIROVAN.UtilityLibrary

<Serializable>
Public Class FileItems : Inherits EngineCollectionBase(Of FileItem)

End Class
