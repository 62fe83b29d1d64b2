' Offers a collection editor whose new-item type choices come from a given list, kept only where
' each type is declared in the same assembly as the collection's item type. Every constructor
' stores that item type and sets the shared ScreenCollectionEditor.Editor to the new instance, so
' the latest editor replaces earlier ones.
Imports System.ComponentModel.Design
Public Class ScreenMultiCollectionEditor
    Inherits ScreenCollectionEditor

    Protected m_BaseType As Type
    Public Property Types As Type()
    Public Shared Property IncludedTypes As Type()

    Public Sub New(Type As Type)
        MyBase.New(Type)
        m_BaseType = CollectionItemType
        ScreenCollectionEditor.Editor = Me
    End Sub

    Public Sub New(Type As Type, Types As Type())
        MyBase.New(Type)
        m_BaseType = CollectionItemType
        Me.Types = Types
        ScreenCollectionEditor.Editor = Me
    End Sub

    Public Sub New(Type As Type, Text As String)
        MyBase.New(Type, Text)
        m_BaseType = CollectionItemType
        ScreenCollectionEditor.Editor = Me
    End Sub

    Public Sub New(Type As Type, Text As String, Types As Type())
        MyBase.New(Type, Text)
        m_BaseType = CollectionItemType
        Me.Types = Types
        ScreenCollectionEditor.Editor = Me
    End Sub

    Protected Overrides Function CreateNewItemTypes() As Type()
        Dim AvailableTypes As New List(Of Type)
        If m_BaseType IsNot Nothing Then
            ' Types from other assemblies are dropped; with two listed types and one declared
            ' here, only that one is offered.
            Dim BaseTypeAvailableTypes As Type() = System.Reflection.Assembly.GetAssembly(m_BaseType).GetTypes()

            ' Instance Types wins over shared IncludedTypes; if neither is set, an empty array is
            ' returned.
            If Types IsNot Nothing Then
                For Each BaseType As Type In Types
                    If BaseTypeAvailableTypes IsNot Nothing AndAlso BaseTypeAvailableTypes.Contains(BaseType) Then
                        AvailableTypes.Add(BaseType)
                    End If
                Next
            ElseIf IncludedTypes IsNot Nothing Then
                For Each BaseType As Type In IncludedTypes
                    If BaseTypeAvailableTypes IsNot Nothing AndAlso BaseTypeAvailableTypes.Contains(BaseType) Then
                        AvailableTypes.Add(BaseType)
                    End If
                Next
            End If

            Return AvailableTypes.ToArray
        Else
            ' Without an item type, the base class supplies the choices.
            Return MyBase.CreateNewItemTypes
        End If

    End Function
End Class
