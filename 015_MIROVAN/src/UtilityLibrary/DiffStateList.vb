' Indexed access to DiffState entries; the constructor stores nothing, so GetByIndex answers
' Nothing for every index.
Option Explicit On
Option Strict On

Namespace UtilityLibrary
    Friend Class DiffStateList

#Region "Member Variables"
        Private _Array As Object
#End Region

#Region "Constructors"

        ''' <summary>
        ''' destCount is neither stored nor used.
        ''' </summary>
        Public Sub New(ByVal destCount As Integer)

        End Sub

#End Region

#Region "Methods"

        Public Function GetByIndex(ByVal index As Integer) As DiffState
            Return Nothing
        End Function

#End Region

    End Class

End Namespace
