' Lets a property grid show an XSD builder as an expandable object and also edit it as text. Text
' typed into the grid goes through DataURIScheme.Parse and is accepted only if it yields an XSD
' builder. In the other direction, the builder's ToString supplies the text that is displayed.
Imports System.ComponentModel
Imports System.Globalization


Namespace DataURIHelper
    Public Class DataXSDPropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' Declaring String support is what lets the grid accept typed text for the property.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            If sourceType Is GetType(String) Then
                Return True
            End If
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            If destinationType Is GetType(DataXSDBuilder) Then
                Return True
            End If
            Return MyBase.CanConvertTo(context, destinationType)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
            If TypeOf (value) Is String Then
                Dim i As Object = DataURIScheme.Parse(value)
                ' The check also admits DataXSDBuilderRead and DataXSDBuilderWrite, because both
                ' derive from DataXSDBuilder. Any other parse result falls through to the base
                ' converter.
                If TypeOf i Is DataXSDBuilder Then
                    Return i
                End If
            End If
            Return MyBase.ConvertFrom(context, culture, value)
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            ' Only an XSD builder converted to String is handled here; null values and other
            ' target types go to the base.
            If Not value Is Nothing Then
                If TypeOf (value) Is DataXSDBuilder Then
                    If destinationType Is GetType(String) Then
                        Return value.toString()
                    End If
                End If
            End If
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function

    End Class
End Namespace
