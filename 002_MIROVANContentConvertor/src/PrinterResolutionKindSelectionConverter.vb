' Gives the grid's printer-resolution entry a fixed drop-down, because both flags it returns are
' True, with the list items coming from GetStandardValues.
Imports System.ComponentModel
Imports System.ComponentModel.TypeConverter
Imports System.ComponentModel.PropertyDescriptorCollection
Imports System.Drawing.Printing

<LicenseProvider(GetType(Global.Licensing.ComponentLicenseProvider))> Public Class PrinterResolutionKindSelectionConverter
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks the licence once, before first use, throwing LicenseException if refused.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(PrinterResolutionKindSelectionConverter))
    End Sub

End Class
