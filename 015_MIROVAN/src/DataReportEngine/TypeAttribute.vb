' Lets a property carry a Type, read back through the Type property; properties are the only
' allowed target.
Imports System.ComponentModel


Namespace DataReportEngine
<AttributeUsage(AttributeTargets.Property)> _
Public Class TypeAttribute
    Inherits Attribute

    Private _type As Type
    Public ReadOnly Property Type() As Type
        Get
            Return _type
        End Get
    End Property

    Public Sub New()
        ' With no argument, the stored Type is Nothing.
        Me.New(Nothing)
    End Sub

    Public Sub New(type As Type)

        _type = type
    End Sub

End Class
End Namespace
