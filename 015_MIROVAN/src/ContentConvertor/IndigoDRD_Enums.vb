Imports System.ComponentModel


Namespace ContentConvertor
#Region "Enums"

''' <summary>
''' Supported and exclusive both True make a PropertyGrid show a drop-down and reject typed text
''' that is not one of the standard values.
''' </summary>
Public Class PaperKindSelectionConverter
    Inherits System.ComponentModel.StringConverter

    ''' <summary>
    ''' Ignores the context argument, so every property using this converter reports standard values
    ''' whatever object owns it.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Also unconditional; combined with GetStandardValues below, whatever collection that method
    ''' returns is the full set of accepted entries.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The body has no Return, so VB yields the default Object value, Nothing, for every context,
    ''' culture and input; the StringConverter base conversion is not called.
    ''' </summary>
    Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object


    End Function

    ''' <summary>
    ''' Likewise yields Nothing for every value and destination type, without deferring to the base
    ''' implementation.
    ''' </summary>
    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object

    End Function



    ''' <summary>
    ''' Returns Nothing rather than a StandardValuesCollection, so this method supplies no list of
    ''' values to the editor.
    ''' </summary>
    Public Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return Nothing
    End Function
End Class
''' <summary>
''' Same drop-down behaviour as PaperKindSelectionConverter, for the paper source property.
''' </summary>
Public Class PaperSourceKindSelectionConverter
    Inherits System.ComponentModel.StringConverter

    ''' <summary>
    ''' Unlike PaperKindSelectionConverter, this class keeps StringConverter's own ConvertFrom and
    ''' ConvertTo.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing, as PaperKindSelectionConverter does, so no values are supplied here either.
    ''' </summary>
    Public Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return Nothing
    End Function
End Class

''' <summary>
''' Same drop-down behaviour as PaperKindSelectionConverter, for the duplex property.
''' </summary>
Public Class DuplexKindSelectionConverter
    Inherits System.ComponentModel.StringConverter

    ''' <summary>
    ''' As in PaperSourceKindSelectionConverter, text conversion is left to StringConverter.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing as well, so none of the three converters supplies a value collection.
    ''' </summary>
    Public Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return Nothing
    End Function
End Class

#End Region
End Namespace
