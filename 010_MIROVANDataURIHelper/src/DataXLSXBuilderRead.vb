Imports MIROVAN.Common
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Database XLSX (EXCEL 2007 Workbook) File URI function.
''' </summary>
<Serializable,LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class DataXLSXBuilderRead
	Inherits DataXLSBuilderRead

#Region "Constructors"

	''' <summary>
	''' Validate the license of the DataXLSXBuilderRead class.
	''' </summary>
	Shared Sub New()
		' Runs once per type. A failed licence check makes the type initializer fail, and every
		' later use of DataXLSXBuilderRead fails with it.
		LicenseManager.Validate(GetType(DataXLSXBuilderRead))
	End Sub

	''' <summary>
	''' Create a new instance of the DataXLSXBuilderRead class.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Create a new instance of the DataXLSXBuilderRead class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(Value As String)
		MyBase.New(Value)
	End Sub

	''' <summary>
	''' Create a new instance of the DataXLSXBuilderRead class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As System.Uri)
		MyBase.New(Value)
	End Sub

#End Region

#Region "Shared Functions"

	''' <summary>
	''' Parse a URI into a DataXLSXBuilderRead class.
	''' </summary>
	''' <param name="Value">The URI.</param>
	Public Overloads Shared Function Parse(ByVal Value As String) As DataXLSXBuilderRead
		' Overloads adds this Parse to the inherited ones rather than hiding them, so the argument
		' list decides which runs. A fresh instance per call keeps callers from sharing one
		' object.
		Dim URI As New DataXLSXBuilderRead
		DataURIBuilder.Parse(Value, URI)
		Return URI
	End Function

#End Region

#Region "Public Properties"

	''' <summary>
	''' The File resource referenced by the URI.
	''' </summary>
	<Editor(GetType(UIFilenameEditor),GetType(UITypeEditor)), OpenFile(), _
	RefreshProperties(RefreshProperties.All), _
  Category("Location"),DisplayName("File"),Description("The File resource referenced by the URI."), _
	FileDialogFilter("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*")> _
	Public Overrides Property File() As String
		Get
	 		Return MyBase.File
		End Get
		Set(ByVal value As String)
  		' This override adds only the *.xlsx picker attributes above. The value itself is handled
  		' by the base.
  		MyBase.File = value
		End Set
	End Property

#End Region

#Region "Public Methods"

	''' <summary>
	''' Get the complete URI from File properties.
	''' </summary>
	Public Function GetURI(ByVal FilePath As String) As String
		' The argument is a file path, not a scheme. The scheme always comes from Scheme, so
		' this overload cannot build a URI with another scheme.
		Return MyBase.GetURI(Scheme, FilePath)
	End Function

#End Region

#Region "Overridable Methods"

#End Region

End Class
