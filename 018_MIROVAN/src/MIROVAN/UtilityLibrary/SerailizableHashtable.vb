' A Hashtable subclass that implements IXmlSerializable, so XmlSerializer calls its GetSchema,
' ReadXml and WriteXml instead of serializing the type's members by default.
#Region "Imports"

Imports System
Imports System.ComponentModel

#End Region

Namespace MIROVAN.UtilityLibrary
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
   Public Class SerailizableHashtable
        Inherits Hashtable
        Implements System.Xml.Serialization.IXmlSerializable

        ''' <summary>
        ''' LicenseManager.Validate throws if no valid licence is granted, which blocks any use of
        ''' the type.
        ''' </summary>
        Shared Sub New()
            Bootstrap.LicenseBootstrap.Initialize()
            LicenseManager.Validate(Type.GetTypeFromHandle(Helpers.TypeHandleResolver.ResolveTypeHandle(33554580)))
        End Sub

        Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema

            Return Nothing

        End Function

        Public Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml

        End Sub

        Public Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml

        End Sub

    End Class

End Namespace
