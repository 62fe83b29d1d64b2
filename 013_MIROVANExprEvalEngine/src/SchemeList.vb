Imports System.ComponentModel
Imports System.Xml.Serialization
''' <summary>
''' Supplies the drop-down of standard string values for a property in a PropertyGrid.
''' </summary>
<LicenseProvider(GetType(ProtectedLicenseProvider))> Public Class SchemeList
    Inherits StringConverter

    Shared Sub New()
        LicenseManager.Validate(GetType(SchemeList))
        ' Filled once, after the license check; because Items is a public shared property,
        ' replacing it changes the list for every later GetStandardValues call.
        Items = {[Shared].URL_Dflt_Addr_8072, [Shared].URL_Dflt_Addr_Secure, [Shared].URL_Dflt_Addr_8080, [Shared].URL_Dflt_Addr_304}
    End Sub

    <XmlIgnore> Public Shared Property Items As String()

    Public Overrides Function GetStandardValues(context As ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New StandardValuesCollection(Items)
    End Function

    Public Overrides Function GetStandardValuesSupported(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ComponentModel.ITypeDescriptorContext) As Boolean
        ' Exclusive values make the grid offer only the drop-down, with no free text entry.
        Return True
    End Function

End Class
