Imports MIROVAN.Common
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Database XLSX (EXCEL 2007 Workbook) File URI function.
''' </summary>
<Serializable,LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class DataXLSXBuilderWrite
	Inherits DataURIBuilder

#Region "Constructors"

	''' <summary>
	''' Validate the license of the DataXLSXBuilderWrite class.
	''' </summary>
	Shared Sub New()
		' Runs once per type. A failed licence check makes the type initializer fail, and every
		' later use of DataXLSXBuilderWrite fails with it.
		LicenseManager.Validate(GetType(DataXLSXBuilderWrite))
	End Sub

	''' <summary>
	''' Create a new instance of the DataXLSXBuilderWrite class.
	''' </summary>
	Public Sub New()
		' This type derives directly from DataURIBuilder, not from DataXLSBuilderRead as the read
		' variant does, so nothing from that branch applies here.
		MyBase.New()
	End Sub

	''' <summary>
	''' Create a new instance of the DataXLSXBuilderWrite class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(Value As String)
		MyBase.New(Value)
	End Sub

	''' <summary>
	''' Create a new instance of the DataXLSXBuilderWrite class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As System.Uri)
		MyBase.New(Value)
	End Sub

#End Region

#Region "Shared Functions"

	''' <summary>
	''' Parse a URI into a DataXLSXBuilderWrite class.
	''' </summary>
	''' <param name="Value">The URI.</param>
	Public Shared Shadows Function Parse(Value As String) As DataXLSXBuilderWrite
		' Shadows hides the inherited Parse, so this one returns DataXLSXBuilderWrite. A fresh
		' instance per call keeps callers from sharing one object.
		Dim URI As DataXLSXBuilderWrite = New DataXLSXBuilderWrite
		DataURIBuilder.Parse(Value, URI)
		Return URI
	End Function

#End Region

#Region "Public Properties"

	''' <summary>
	''' The File resource referenced by the URI.
	''' </summary>
	<Editor(GetType(UIFilenameEditor),GetType(UITypeEditor)), SaveFile(), _
	RefreshProperties(RefreshProperties.All), _
  Category("Location"),DisplayName("File"),Description("The File resource referenced by the URI."), _
	FileDialogFilter("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*")> _
	Public Overrides Property File() As String
		Get
	 		Return MyBase.File
		End Get
		Set(ByVal value As String)
  		' This override adds only the save-side *.xlsx picker attributes above. The value itself
  		' is handled by the base.
  		MyBase.File = value
		End Set
	End Property

#End Region

#Region "Public Methods"

#End Region

#Region "Overridable Methods"

#End Region

End Class
