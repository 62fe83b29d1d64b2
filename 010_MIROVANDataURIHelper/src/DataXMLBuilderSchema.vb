Imports MIROVAN.Common
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Database XML (XML Document) File URI function.
''' </summary>
<Serializable,LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class DataXMLBuilderSchema
  Inherits DataXMLBuilderBase

#Region "Constructors"

	''' <summary>
	''' Validate the license of the DataXMLBuilderSchema class.
	''' </summary>
	Shared Sub New()
		' Runs once per type. A failed licence check makes the type initializer fail, and every
		' later use of DataXMLBuilderSchema fails with it.
		LicenseManager.Validate(GetType(DataXMLBuilderSchema))
	End Sub

  ''' <summary>
  ''' Create a new instance of the DataXMLBuilderSchema class.
  ''' </summary>
  Public Sub New()
	  MyBase.New()
		' Only this constructor sets the flag. An instance built from a string or Uri starts with
		' HasSchema False.
		_has_schema = True
	End Sub

	''' <summary>
	''' Create a new instance of the DataXMLBuilderSchema class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As String)
		MyBase.New(Value)
	End Sub

	''' <summary>
	''' Create a new instance of the DataXMLBuilderSchema class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As System.Uri)
		MyBase.New(Value)
	End Sub

#End Region

#Region "Shared Functions"
#End Region

#Region "Private Constants and Variables"

	''' <summary>
	''' XML_Automatic is 0, so it is the starting XMLDataType of every instance. XML_Data_Set is 1
	''' and XML_Document is 2. Reordering the members changes what 0, 1 and 2 mean.
	''' </summary>
	Public Enum XMLDataTypes
		XML_Automatic
		XML_Data_Set
		XML_Document
	End Enum

	Private _has_schema As Boolean
	Private _data_type As XMLDataTypes

	''' <summary>
	''' Values of the derived builders kept by name (Varia(vrXSDFile) is the schema file builder).
	''' </summary>
	Protected Varia As New Hashtable
	Protected Const vrXSDFile As String = "XSDFile"

#End Region

#Region "Public Properties"

	''' <summary>
	''' The XML Data has a Schema.
	''' </summary>
	<RefreshProperties(RefreshProperties.All), _
	Category("Data XML"),DisplayName("Has Schema"), _
	Description("The XML Data has a Schema.")> _
	Public Property HasSchema As Boolean
		Get
			Return _has_schema
		End Get
		Set(value As Boolean)
			' Only the flag changes here. SchemaFile in the derived classes is not touched.
			_has_schema = value
		End Set
	End Property

	''' <summary>
	''' The XML Data Type either as a Dataset or XML Document.
	''' </summary>
	<RefreshProperties(RefreshProperties.All), _
	Category("Data XML"),DisplayName("Data Type"), _
	Description("The XML Data Type either as a Dataset or XML Document.")> _
	Public Property XMLDataType As XMLDataTypes
		Get
			Return _data_type
		End Get
		Set(value As XMLDataTypes)
			_data_type = value
		End Set
	End Property

#End Region

#Region "Private Functions"
#End Region

#Region "Private Subroutines"
#End Region

#Region "Public Methods"
#End Region

End Class
