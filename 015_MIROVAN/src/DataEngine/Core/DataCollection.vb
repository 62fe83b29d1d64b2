Namespace DataEngine.Core

    ''' <summary>
    ''' Represents a Data Class to be used to Manage a DataEngine Class Object.
    ''' </summary>
    ''' <typeparam name="T">Data Collection Object Type.</typeparam>
    Public Class DataCollection(Of T)
        Inherits MIROVAN.DataEngine.Core.EngineDataCollectionBase(Of T)


        ''' <summary>
        ''' Constructs a new Instance of a Data Collection.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Constructs a new Instance of a Data Collection.
        ''' </summary>
        ''' <param name="Collection">
        ''' The initial Collection to Set.
        ''' </param>
        Public Sub New(ByVal Collection As List(Of T))
            ' The list is passed straight to EngineDataCollectionBase. This class makes no copy of
            ' it.
            MyBase.New(Collection)

        End Sub

    End Class
End Namespace
