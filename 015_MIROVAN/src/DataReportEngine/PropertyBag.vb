Imports System.ComponentModel

Namespace DataReportEngine

    ''' <summary>
    ''' A value shown in the property grid under a title: the row reads as the title and expands to
    ''' the value's properties (the sub report's file is shown this way).
    ''' </summary>
    <TypeConverter(GetType(PropertyBag.PropertyBagConverter))>
    Public Class PropertyBag

        Private ReadOnly _title As String
        Private ReadOnly _value As Object

        Public Sub New(ByVal title As String, ByVal value As Object)
            _title = title
            _value = value
        End Sub

        Public ReadOnly Property Title As String
            Get
                Return _title
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return _value
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _title
        End Function

        ''' <summary>
        ''' Expands a PropertyBag to the properties of its value.
        ''' </summary>
        Public Class PropertyBagConverter
            Inherits ExpandableObjectConverter

            Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                Dim bag As PropertyBag = TryCast(value, PropertyBag)
                If bag Is Nothing OrElse bag.Value Is Nothing Then Return MyBase.GetProperties(context, value, attributes)
                Return TypeDescriptor.GetProperties(bag.Value, attributes)
            End Function

        End Class

    End Class

End Namespace
