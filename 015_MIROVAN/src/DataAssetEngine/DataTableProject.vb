' Extends DataQueryProject into a serializable project class with a DesignXML string property,
' whose getter always returns Nothing.
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine


    <Serializable()> _
    Public Class DataTableProject
        Inherits DataQueryProject

        Private m_DesignXML As String

        Public Property DesignXML As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property


    End Class


End Namespace
