#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Drawing.Printing

#End Region

Namespace ContentConvertor

#Region " PrinterResolution Kind Selection Converter "

    ''' <summary>
    ''' Offers every PrinterResolutionKind name as a fixed drop-down in the property grid. The list
    ''' comes from the enum, not from the selected printer, so it includes names a printer may not
    ''' report.
    ''' </summary>
    Public Class PrinterResolutionKindSelectionConverter
        Inherits StringConverter

#Region " Subs / Functions "

        ''' <summary>
        ''' This method returns True meaning Yes, the converter supports a
        ''' standard set of values that can be picked from a list
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported _
                              (ByVal context As ITypeDescriptorContext) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' This method returns True meaning, yes this is an exclusive
        ''' list of items, thus not allowing a user to specify a value
        ''' that is not included in the list
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive _
                                (ByVal context As ITypeDescriptorContext) As Boolean
            Return True

        End Function

        ''' <summary>
        ''' This method returns the collection of standard values that
        ''' are to be displayed by the combo box. This list of values are
        ''' displayed from left to right in the combo according to the
        ''' order in which they appear in the collection.
        ''' </summary>
        Public Overrides Function GetStandardValues _
                                    (ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection

            ' Values are name strings, in the order Enum.GetValues returns them.
            ' Settings.PrinterResolutionKind compares against these strings, so changing them to
            ' enum values requires changing that setter too.
            Dim values As Collections.ArrayList = New Collections.ArrayList

            For Each value As System.Enum In [Enum].GetValues(GetType(PrinterResolutionKind))
                values.Add(value.ToString)
            Next

            Return New TypeConverter.StandardValuesCollection(values)

        End Function

#End Region

    End Class

#End Region

End Namespace
