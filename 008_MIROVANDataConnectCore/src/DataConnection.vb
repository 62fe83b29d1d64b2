Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

''' <summary>
''' Adds a settable name to the connection settings inherited from DataConnectionBase. The XML
''' attributes serialize it under the element and type name DataConnection.
''' </summary>
<Serializable(), _
   XmlRootAttribute("DataConnection"), _
   XmlTypeAttribute(TypeName:="DataConnection"), _
   LicenseProvider(GetType(AppLicenseProvider))> _
Public Class DataConnection
	Inherits DataConnectionBase

	Sub New()
	End Sub

	Shared Sub New()
		' Like every licensed type here, this class cannot be initialized unless license
		' validation succeeds.
		LicenseManager.Validate(GetType(DataConnection))
	End Sub

	Private _Name As String

	<Category("Data Connection"), _
	 Description("Gets or sets the Connection Name associated with the Data Connection."), _
	 DisplayName("Name")> _
	Public Overridable Property Name() As String
		Get
			Return _Name
		End Get
		Set(ByVal Value As String)
			_Name = Value
		End Set
	End Property

End Class
