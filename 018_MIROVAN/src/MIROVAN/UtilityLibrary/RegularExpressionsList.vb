' A string type converter that a property grid or other TypeDescriptor consumer can query for a
' dropdown of allowed values. It reports that standard values are supported and exclusive, so such
' an editor offers a fixed list rather than free text. The shared constructor runs a licence check
' before the type is first used.
#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

#End Region

Namespace MIROVAN.UtilityLibrary
#Region "RegularExpressionsList"

    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public Class RegularExpressionsList
        Inherits StringConverter

#Region "Attributes"

        Private Shared List() As String

#End Region

#Region "Constructors"

        ''' <summary>
        ''' LicenseManager.Validate throws a LicenseException when the provider grants no valid
        ''' licence, so a failed check stops the type from being used at all.
        ''' </summary>
        Shared Sub New()
            Bootstrap.LicenseBootstrap.Initialize()
            LicenseManager.Validate(Type.GetTypeFromHandle(Helpers.TypeHandleResolver.ResolveTypeHandle(33554577)))
        End Sub

#End Region

#Region "Properties"

        <XmlIgnore()> _
        Public Shared Property Values() As String()
            Get
                Return Nothing
            End Get
            Set(ByVal value As String())
            End Set
        End Property

#End Region

#Region "Methods"

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Return Nothing
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Shared Function HasValues() As Boolean
            Return True
        End Function

        Public Shared Sub LoadList()

        End Sub

        Public Shared Function GetPattern(ByVal sPattern As String) As String

            Return Nothing

        End Function

#End Region

    End Class

#End Region

End Namespace
