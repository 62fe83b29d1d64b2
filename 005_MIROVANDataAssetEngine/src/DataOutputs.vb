' Holds the data outputs as a collection filled from the data store. LoadAll creates and
' initializes a store, then asks it to load its outputs. Only when that load succeeds are the
' current items cleared and replaced by the store's list, so a failed load leaves the collection
' as it was.
Imports System.Linq.Expressions

Imports MIROVAN.Common
Imports MIROVAN.DataConnect
Imports MIROVAN.DataEngine.Core


<Serializable>
Public Class DataOutputs
    Inherits EngineDataCollectionBase(Of DataOutput)

    Private m_LoadingAll As Boolean

#Region "New and Init"

    Public Sub New()
        MyBase.New()
        m_LoadingAll = False
    End Sub

#End Region

#Region "  Methods "

    Public Sub CancelSearch()
        Return
    End Sub

    Public Function LoadAll() As Boolean
        ' The outputs of the data store.
        Dim store As New DataStore
        store.Initialize()
        If Not store.LoadDataOutputs() Then Return False
        Me.Clear()
        Me.AddRange(store.DataOutputs)
        Return True
    End Function

    Public Function Search(ByVal SearchText As String,
                           Optional ByVal SearchDomains As String = "",
                           Optional ByVal SearchCriteria As SearchCriteria = SearchCriteria.Standard) As DataOutputs
        Return Nothing
    End Function

    Public Function CloseConnections() As Boolean
        Return True
    End Function

#End Region

End Class
