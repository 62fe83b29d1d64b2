Imports MIROVAN.Common
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Database XML (XML Document) File URI function.
''' </summary>
<Serializable,LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class DataXMLBuilderWrite
	Inherits DataXMLBuilderSchema

#Region "Constructors"

	''' <summary>
	''' Validate the license of the DataXMLBuilderWrite class.
	''' </summary>
	Shared Sub New()
		' Runs once per type. A failed licence check makes the type initializer fail, and every
		' later use of DataXMLBuilderWrite fails with it.
		LicenseManager.Validate(GetType(DataXMLBuilderWrite))
	End Sub

	''' <summary>
	''' Create a new instance of the DataXMLBuilderWrite class.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Create a new instance of the DataXMLBuilderWrite class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As String)
		MyBase.New(Value)
	End Sub

	''' <summary>
	''' Create a new instance of the DataXMLBuilderWrite class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As System.Uri)
		MyBase.New(Value)
	End Sub

#End Region

#Region "Shared Functions"

	''' <summary>
	''' Parse a URI into a DataXMLBuilderWrite class.
	''' </summary>
	''' <param name="Value">The URI.</param>
	Public Shared Shadows Function Parse(Value As String) As DataXMLBuilderWrite
		' Shadows hides the inherited Parse, so this one returns DataXMLBuilderWrite. A fresh
		' instance per call means the two-argument Parse never fills an object another caller
		' holds.
		Dim URI As DataXMLBuilderWrite = New DataXMLBuilderWrite
		DataURIBuilder.Parse(Value, URI)
		Return URI
	End Function

#End Region

#Region "Private Constants and Variables"

	Private _schema_xsd As DataXSDBuilderWrite
	Private _schema_xsd_empty As New DataXSDBuilderWrite
	Private _is_indented As Boolean

#End Region

#Region "Public Properties"

	''' <summary>
	''' The File resource referenced by the URI.
	''' </summary>
	<Editor(GetType(UIFilenameEditor),GetType(UITypeEditor)), SaveFile(), _
	RefreshProperties(RefreshProperties.All), _
  Category("Location"),DisplayName("File"),Description("The File resource referenced by the URI."), _
	FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
	Public Overrides Property File() As String
		Get
			Return MyBase.File
		End Get
		Set(value As String)

			' This override adds only the save-side grid attributes above. The value itself is
			' stored and checked by the base.
			MyBase.File = value
		End Set
	End Property

	''' <summary>
	''' The XML Data Schema XSD File.
	''' </summary>
	<Editor(GetType(XSDFilenameEditor),GetType(UITypeEditor)), SaveFile(), _
	RefreshProperties(RefreshProperties.All), _
  Category("Data XML"),DisplayName("Schema File"),Description("The XML Data Schema XSD File."), _
	FileDialogFilter("XSD files (*.xsd)|*.xsd|All files (*.*)|*.*")> _
	Public Property SchemaFile As DataXSDBuilderWrite
		Get
			' This reads back the same Varia slot that the setter writes, typed here as
			' DataXSDBuilderWrite.
			Return Varia(vrXSDFile)
		End Get
		Set(value As DataXSDBuilderWrite)
			' Nothing is never stored: it is replaced by _schema_xsd_empty, so after this setter
			' runs the getter does not return Nothing.
			If Not IsNothing(value) Then
				Varia(vrXSDFile) = value
			Else
				Varia(vrXSDFile) = _schema_xsd_empty
			End If
		End Set
	End Property

	''' <summary>
	''' The XML Data is Indented.
	''' </summary>
	<RefreshProperties(RefreshProperties.All), _
	Category("Formatting"),DisplayName("Indented"), _
	Description("The XML Data is Indented.")> _
	Public Property Indented As Boolean
		Get
			' The field starts False, so Indented is False until it is set.
			Return _is_indented
		End Get
		Set(value As Boolean)
			_is_indented = value
		End Set
	End Property

#End Region

#Region "Private Functions"
#End Region

#Region "Private Subroutines"
#End Region

#Region "Public Methods"

	''' <summary>
	''' Set the default XMLDocument properties.
	''' </summary>
	Public Overrides Sub SetDefaults()
		MyBase.SetDefaults()
	End Sub

	''' <summary>
	''' Set a URI into the XMLDocument properties.
	''' </summary>
	''' <param name="Value">The URI.</param>
	Public Overrides Sub SetData(ByVal Value As String)
		MyBase.SetData(Value)
		Return
	End Sub

	''' <summary>
	''' Get the complete URI from File properties.
	''' <param name="BaseURI">The base URI scheme to use if not already set. Optional.</param>
	''' </summary>
	Public Function GetURI(ByVal BaseURI As String) As String
		' Without Overrides this hides the base GetURI by name. A call through a base-typed
		' reference runs the base method, not this one.
		Return MyBase.GetURI(BaseURI)
	End Function

	''' <summary>
	''' Get the parameters from the URI.
	''' </summary>
	''' <returns>The URI parameters (if any, or Nothing).</returns>
	''' <remarks>Used to extract just the parameters from the data URI. If no parameters are found or the parameters can not be parsed, Nothing is returned.</remarks>
	Public Overrides Function GetParameters() As String
		' Passes straight through, so the Nothing-on-failure result described above comes from the
		' base.
		Return MyBase.GetParameters()
	End Function

	''' <summary>
	''' Check if URI has parameters.
	''' </summary>
	''' <returns>True if the URI has parameters or was set with no URI at all.</returns>
	Public Shared Function HasParams(ByVal Value As String) As Boolean
		HasParams = True
	End Function

#End Region

End Class
