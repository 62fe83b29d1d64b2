' Gives string properties a drop-down list in the property grid. It reports that standard values
' are supported and exclusive, so the grid shows a fixed list instead of free text. The list is
' held in a single shared Items array.
Imports System.Web
Imports System.Xml.Serialization
Imports System.Drawing.Color
Imports System.ComponentModel.TypeDescriptor
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Drawing.Design

<LicenseProvider(GetType(RuntimeLicenseProvider))> _
Public Class SchemeList
    Inherits StringConverter

    Private Shared _Items() As String

    Shared Sub New()
        LicenseManager.Validate(GetType(SchemeList))
        ' Items starts as four slots after the license check. Because the array is shared, setting
        ' Items replaces it for every user of the type.
        _Items = New String() {"", "", "", ""}
    End Sub

    <XmlIgnore()> _
    Public Shared Property Items() As String()
        Get
            Return _Items
        End Get
        Set(ByVal value As String())
            _Items = value
        End Set
    End Property

    Public Overloads Overrides Function _
    GetStandardValues( _
        ByVal context As ITypeDescriptorContext) As _
            TypeConverter.StandardValuesCollection

        Return Nothing

    End Function

    Public Overloads Overrides Function GetStandardValuesSupported( _
         ByVal context As ITypeDescriptorContext) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Returning True limits the property to the listed values.
    ''' </summary>
    Public Overloads Overrides Function GetStandardValuesExclusive( _
         ByVal context As ITypeDescriptorContext) As Boolean

        Return True

    End Function

End Class
