Imports MIROVAN.Common
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Database XQUERY (XML Query) URI function.
''' </summary>
<Serializable,LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class DataXQueryBuilderRead
	Inherits DataURIBuilderEncrypted

#Region "Constructors"

	''' <summary>
	''' Validate the license of the DataXQueryBuilderRead class.
	''' </summary>
	Shared Sub New()
		' Runs once per type. A failed licence check makes the type initializer fail, and every
		' later use of DataXQueryBuilderRead fails with it.
		LicenseManager.Validate(GetType(DataXQueryBuilderRead))
	End Sub

	''' <summary>
	''' Create a new instance of the DataXQueryBuilderRead class.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Create a new instance of the DataXQueryBuilderRead class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As String)
		MyBase.New(Value)
	End Sub

	''' <summary>
	''' Create a new instance of the DataXQueryBuilderRead class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As System.Uri)
		MyBase.New(Value)
	End Sub

#End Region

#Region "Shared Functions"

	''' <summary>
	''' Parse a URI into a DataXQueryBuilderRead class.
	''' </summary>
	''' <param name="Value">The URI.</param>
	Public Shared Shadows Function Parse(Value As String) As DataXQueryBuilderRead
		' Shadows hides the inherited Parse, so this one returns DataXQueryBuilderRead. A fresh
		' instance per call keeps callers from sharing one object.
		Dim URI As DataXQueryBuilderRead = New DataXQueryBuilderRead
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
	FileDialogFilter("XQ files (*.xq)|*.xq|All files (*.*)|*.*")> _
	Public Overrides Property File() As String
		Get
			Return MyBase.File
		End Get
		Set(value As String)

			' This override adds only the grid attributes above, with the *.xq picker. The value
			' itself is handled by the base.
			MyBase.File = value
		End Set
	End Property

#End Region

#Region "Public Methods"
#End Region

End Class
