Imports MIROVAN.UtilityLibrary

Partial Public Class XSDDiagrams
    Inherits Form
    Implements IMRUClient

#Region " Designer stuff "

#End Region

#Region " Editor stuff "

#Region " Properties "

#End Region

#Region " Diagram Commands "

#End Region

#Region " Object Commands "

#Region " DisplayName "

#End Region

#Region " AttributeDefinition "

#End Region

#Region " ElementDefinition "

#End Region

#End Region

#End Region

    ''' <summary>
    ''' Bare field holder with no checks; both fields stay Nothing until a caller assigns them.
    ''' </summary>
    ''' <summary>
    ''' Handlers of the RequestAnyElement event.
    ''' </summary>
    Public Delegate Sub RequestAnyElementEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The area a schema element and its children take up in the diagram.
    ''' </summary>
    Public Class LayoutBounds
    End Class

    Public Class GlobalElementType
        Public name As String
        ''' <summary>
        ''' Brackets are needed because Type is a VB keyword; as Object, readers must cast it.
        ''' </summary>
        Public [type] As Object
    End Class

End Class
