Namespace DataEngine.Core

    ''' <summary>
    ''' The engine's collection base under the name this namespace's callers use; all of its
    ''' behaviour is in MIROVAN.UtilityLibrary.EngineCollectionBase.
    ''' </summary>
    <Serializable()>
    Public Class EngineCollectionBase(Of T)
        Inherits Global.MIROVAN.UtilityLibrary.EngineCollectionBase(Of T)

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub

        Public Sub New(ByVal collection As IEnumerable(Of T))
            MyBase.New(collection)
        End Sub

    End Class

End Namespace
