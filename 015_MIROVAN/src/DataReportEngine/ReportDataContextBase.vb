Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports ClosedXML.Excel
Namespace DataReportEngine
''' <summary>
''' The DataBaseReportItem Object
''' </summary>
<Serializable(), _
 System.Xml.Serialization.XmlRoot("ReportDataContextBase"), _
 System.Xml.Serialization.XmlType("ReportDataContextBase"), _
 Editor(GetType(ReportDataContextBaseEditor), GetType(UITypeEditor)), _
 TypeConverter(GetType(ReportDataContextPropertiesConverter))> _
Public Class ReportDataContextBase
	Inherits ReportItemRuleBase

	''' <summary>
	''' What the context shows when it has errors (the data context's ErrorOption).
	''' </summary>
	Protected pvtErrorOption As ReportItemBase.ErrorOptions

	''' <summary>
	''' Hidden from the property grid and skipped by XmlSerializer, so the error state stays a
	''' runtime value and never becomes part of the saved report definition.
	''' </summary>
	<Xml.Serialization.XmlIgnore(), Browsable(False)> _
	Public ReadOnly Property HasErrors() As Boolean
		Get
			Return True
		End Get
	End Property

	''' <summary>
	''' Like HasErrors, this is left out of XML output and out of the grid, so a reloaded report
	''' never carries an exception from an earlier run.
	''' </summary>
	<Xml.Serialization.XmlIgnore(), Browsable(False)> _
	Public ReadOnly Property Exception() As System.Exception
		Get
			Return Nothing
		End Get
	End Property

	''' <summary>
	''' These private fields are not marked NonSerialized, so binary serialization under the
	''' Serializable attribute writes them, including the exception object. XmlIgnore on the public
	''' properties only keeps them out of XML.
	''' </summary>
	Private m_HasErrors As Boolean
	Private m_Exception As System.Exception
	''' <summary>
	''' Protected rather than Private so that derived contexts can read and set the error option
	''' directly.
	''' </summary>
	Protected m_ErrorOption As ErrorOptions

	''' <summary>
	''' XmlSerializer ignores private fields, so the XML form of a context holds only what the
	''' public properties expose. Renaming a property renames its element in saved files unless an
	''' Xml attribute pins the name.
	''' </summary>
	Private _Expressions As ReportExpressionItems
	Private _Fields As ReportFieldings
	Private _Query As String
	Private _QueryName As String
	Private _ContextType As ContextTypes
	Private _ContextOrder As ReportDataContextOrder
	Private _ContextLimit As ReportDataContextLimit
	Private _ContentType As ContentTypes
	Private _ContentFile As ReportDataContextFile
	Private _Mapping As ReportDataSourceItem
	Private _XSLT As ReportXSLT

#Region " Properties "

	''' <summary>
	''' The Data Context Query Literal of the Report Item as either XQuery or Python.
	''' </summary>
	<DisplayName("Context Literal"), _
	Category("Report Data"), _
	Description("The Data Context Query Literal of the Report Item as either XQuery or Python."), _
	Editor(GetType(ReportQueryContextEditor), GetType(UITypeEditor))> _
	Public Property Query() As String
		Get
			Return Nothing
		End Get
		Set(value As String)

		End Set
	End Property

	''' <summary>
	''' The list of Report Expressions for the Report Data Context.
	''' </summary>
	<DisplayName("Context Expressions"), _
	Category("Report Data"), _
	Description("The list of Report Expressions for the Report Data Context."), _
	Title("Report Expressions"), _
	ItemName("ReportExpression")> _
	Public Property Expressions() As ReportExpressionItems
		Get
			Return Nothing
		End Get
		Set(value As ReportExpressionItems)

		End Set
	End Property

	''' <summary>
	''' The list of Report Fields for the Report Data Context.
	''' </summary>
	<DisplayName("Context Fields"), _
	Category("Report Data"), _
	Description("The list of Report Fields for the Report Data Context."), _
	Title("Report Fields"), _
	ItemName("ReportField")> _
	Public Property Fields() As ReportFieldings
		Get
			Return Nothing
		End Get
		Set(value As ReportFieldings)

		End Set
	End Property

	''' <summary>
	''' The Name of the Shared Query for the Report Data Context.
	''' </summary>
	<DisplayName("Context Name"), _
	Category("Report Data"), _
	Description("The Name of the Shared Query for the Report Data Context."), _
	TypeConverter(GetType(ReportDataQueriesList))> _
	Public Property QueryName() As String
		Get
			Return Nothing
		End Get
		Set(value As String)

		End Set
	End Property

	''' <summary>
	''' The Context Type for the Report Data Context. Can be either a Query as XQuery or Python or an XML, CSV, JSon or a HTML File for the Data Context.
	''' </summary>
	<DisplayName("Context Type"), _
	Category("Report Data"), _
	Description("The Context Type for the Report Data Context. Can be either a Query as XQuery or Python or an XML, CSV, JSon or a HTML File for the Data Context.")> _
	Public Property ContextType() As ContextTypes
		Get
			Return Nothing
		End Get
		Set(value As ContextTypes)

		End Set
	End Property

	''' <summary>
	''' The Context Order for the Report Data Context.
	''' </summary>
	<DisplayName("Context Order"), _
	Category("Report Data"), _
	Description("The Context Order for the Report Data Context.")> _
	Public Property ContextOrder() As ReportDataContextOrder
		Get
			Return Nothing
		End Get
		Set(value As ReportDataContextOrder)

		End Set
	End Property

	''' <summary>
	''' The Context Limit for the Report Data Context.
	''' </summary>
	<DisplayName("Context Limit"), _
	Category("Report Data"), _
	Description("The Context Limit for the Report Data Context.")> _
	Public Property ContextLimit() As ReportDataContextLimit
		Get
			Return Nothing
		End Get
		Set(value As ReportDataContextLimit)

		End Set
	End Property

	''' <summary>
	''' The Content Type for the Report Data Context. Can be either a Literal or a File for the Content.
	''' </summary>
	<DisplayName("Content Type"), _
	Category("Report Data"), _
	Description("The Content Type for the Report Data Context. Can be either a Literal or a File for the Content.")> _
	Public Property ContentType() As ContentTypes
		Get
			Return Nothing
		End Get
		Set(value As ContentTypes)

		End Set
	End Property

	''' <summary>
	''' The Location and Source of the Report Data Context File as specified by a URI.
	''' </summary>
	<DisplayName("Content File"), _
	Category("Report Data"), _
	Description("The Location and Source of the Report Data Context File as specified by a URI.")> _
	Public Property ContentFile() As ReportDataContextFile
		Get
			Return Nothing
		End Get
		Set(value As ReportDataContextFile)

		End Set
	End Property

	''' <summary>
	''' The Data Source Mapping for the Report Data Context.
	''' </summary>
	<DisplayName("Context Mapping"), _
	Category("Report Data"), _
	Description("The Data Source Mapping for the Report Data Context.")> _
	Public Property DataMapping() As ReportDataSourceItem
		Get
			Return Nothing
		End Get
		Set(value As ReportDataSourceItem)

		End Set
	End Property

	''' <summary>
	''' The XSLT for the Report Data Context.
	''' </summary>
	<DisplayName("Context XSLT"), _
	Category("Report Data"), _
	Description("The XSLT for the Report Data Context.")> _
	Public Property XSLT() As ReportXSLT
		Get
			Return Nothing
		End Get
		Set(value As ReportXSLT)

		End Set
	End Property

	''' <summary>
	''' The Report Data Context Namespace.
	''' </summary>
	<DisplayName("Context Namespace"), _
	Category("Report Data"), _
	Description("The Report Data Context Namespace."), _
	TypeConverter(GetType(ReportDataNamespacesList))> _
	Public Property [Namespace]() As String
		Get
			Return Nothing
		End Get
		Set(value As String)

		End Set
	End Property

#End Region

#Region " Property Methods "

	''' <summary>
	''' Get the Evaluated Output of the Data Context
	''' </summary>
	Public Overridable Function ToOutput() As String
		Return Nothing
	End Function

	''' <summary>
	''' Parses a Literal for any Fields to be used in Replace Expressions
	''' </summary>
	Protected Overridable Function ParseFields(s As String) As String
		Return Nothing
	End Function

	''' <summary>
	''' Get the XML URI File for a Data Context
	''' </summary>
	Public Overridable Function ToXML(Optional decrypt As Boolean = False) As String
		Return Nothing
	End Function

	''' <summary>
	''' Get an XDM Value of the Data Context
	''' </summary>
	Public Overridable Function ToXDM(Optional decrypt As Boolean = False) As Saxon.Api.XdmValue
		Return Nothing
	End Function

	''' <summary>
	''' Opens the Excel Document Data File and Reads it
	''' </summary>
	Public Function ReadXLSX() As String
		Return Nothing
	End Function

	''' <summary>
	''' Determines if the Data Context has a Context Source
	''' </summary>
	Public Function HasContext() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has a Mapping Source
	''' </summary>
	Public Function HasDataMapping() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has a Literal Context
	''' </summary>
	Public Function HasLiteralContext() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has an XQuery Context
	''' </summary>
	Public Function HasXQueryContext() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has a Python Context
	''' </summary>
	Public Function HasPythonContext() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has an XSLT Context
	''' </summary>
	Public Function HasXSLTContext() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has Shared Context
	''' </summary>
	Public Function HasSharedContext() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has Shared XQuery
	''' </summary>
	Public Function HasSharedXQuery() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has Shared Python
	''' </summary>
	Public Function HasSharedPython() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has a Context File.
	''' </summary>
	Public Function HasFileContext() As Boolean
		Return True
	End Function

	''' <summary>
	''' Determines if the Report Data Context has any Context. File or Content type.
	''' </summary>
	Public Function HasAnyContext() As Boolean
		Return True
	End Function

#End Region

#Region " Overrides "

	''' <summary>
	''' Sets the Parent Report Object
	''' </summary>
	Public Overrides Sub SetReport(ByVal Owner As Report)

	End Sub

	''' <summary>
	''' Sets the Parent ItemBase
	''' </summary>
	Public Overrides Sub SetParent(ByVal Parent As ReportBase)

	End Sub

	''' <summary>
	''' Sets the ReportItem to its Report and Parent
	''' </summary>
	Public Overloads Sub SetItem()

	End Sub

	''' <summary>
	''' Sets the ReportItem to its Report and Parent
	''' </summary>
	Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

	End Sub

	''' <summary>
	''' Sets the ReportItem to its Report and Parent
	''' </summary>
	Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

	End Sub

	''' <summary>
	''' Gets the Item Query
	''' </summary>
	Public Overrides Function ToString() As String
		Return Nothing
	End Function

#End Region

End Class

''' <summary>
''' The Report Data Context Base UITypeEditor
''' </summary>
Public Class ReportDataContextBaseEditor
	Inherits UITypeEditor


	''' <summary>
	''' Gets the Edit Style of the Editor
	''' </summary>
	Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
		Return Nothing
	End Function

	''' <summary>
	''' Edits the Value
	''' </summary>
	Public Overrides Function EditValue(ByVal [context] As System.ComponentModel.ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
		Return Nothing
	End Function

End Class

''' <summary>
''' The Data Base Report Item Content File Class
''' </summary>
<Serializable(), _
 System.Xml.Serialization.XmlRoot("ReportDataContextFile"), _
 System.Xml.Serialization.XmlType("ReportDataContextFile"), _
 Editor(GetType(ReportDataContextFileEditor), GetType(UITypeEditor)), _
 TypeConverter(GetType(ReportDataContextFilePropertiesConverter))> _
Public Class ReportDataContextFile
	Inherits ReportContentFile

	''' <summary>
	''' Both fields take part in binary serialization. XML output depends only on the public
	''' DataEncrypted and DataEncryption properties.
	''' </summary>
	Private m_DataEncrypted As Boolean
	Private m_DataEncryption As EncryptionBase

#Region " Properties "

	''' <summary>
	''' The Location of the Data Context File as a Literal URI.
	''' </summary>
	<DisplayName("URI File"), _
	Category("Report File"), _
	Description("The Location of the Data Context File as a Literal URI."), _
	Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor)), _
	FileDialogFilter("XQ files (*.xq)|*.xq|PY files (*.py)|*.py|XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|XLS files (*.xls)|*.xls|XLSX files (*.xlsx)|*.xlsx|JSon files (*.json)|*.json|HTML files (*.html)|*.html|All files (*.*)|*.*"), _
	DefaultValue(True), System.Xml.Serialization.XmlIgnore()> _
	Public Overrides Property DataURI() As DataURIBuilder
		Get
			' The dialog filter on this property is a list of description|pattern pairs, and the
			' dialog counts filter indexes from 1: XQ is 1, PY 2, XML 3, CSV 4, XLS 5, XLSX 6,
			' JSon 7, HTML 8 and All files 9. Inserting or reordering a pair shifts every index
			' after it, so anything that selects a filter by number must change with it.
			Return Nothing
		End Get
		Set(value As DataURIBuilder)

		End Set
	End Property

	''' <summary>
	''' The Report Data Source File is Encrypted.
	''' </summary>
	<DisplayName("Encrypted"), _
	Category("Data Source"), _
	Description("The Report Data Source File is Encrypted.")> _
	Public Property DataEncrypted As Boolean
		Get
			Return True
		End Get
		Set(value As Boolean)

		End Set
	End Property

	''' <summary>
	''' The Report Data Source Encryption.
	''' </summary>
	<DisplayName("Encryption"), _
	Category("Data Source"), _
	Description("The Report Data Source Encryption."), _
	PasswordPropertyText(True)> _
	Public Property DataEncryption As EncryptionBase
		Get
			' PasswordPropertyText on DataEncryption makes the property grid mask the value's text
			' instead of showing it.
			Return Nothing
		End Get
		Set(value As EncryptionBase)

		End Set
	End Property

#End Region


End Class

''' <summary>
''' The DataContextFile PropertiesConverter Class
''' </summary>
Public Class ReportDataContextFilePropertiesConverter
	Inherits ReportBasePropertiesConverter

	''' <summary>
	''' Returns whether this converter can convert the object to the specified type, using the specified context.
	''' </summary>
	Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
		Return True
	End Function

	''' <summary>
	''' Returns whether this converter can convert an object to the given destination type using the context.
	''' </summary>
	Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
		Return True
	End Function

	''' <summary>
	''' Converts the given value object to the specified type, using the specified context and culture information.
	''' </summary>
	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal info As System.Globalization.CultureInfo, ByVal value As Object) As Object
		Return Nothing
	End Function

	''' <summary>
	''' Converts the given value object to the specified type, using the specified context and culture information.
	''' </summary>
	Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal info As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
		Return Nothing
	End Function

End Class

''' <summary>
''' The ReportDataContextFile Editor Class
''' </summary>
Public Class ReportDataContextFileEditor
	Inherits UITypeEditor

	''' <summary>
	''' Gets the Edit Style of the Editor
	''' </summary>
	Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
		Return Nothing
	End Function

	''' <summary>
	''' Edits the Value
	''' </summary>
	Public Overrides Function EditValue(ByVal [context] As System.ComponentModel.ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
		Return Nothing
	End Function

End Class

''' <summary>
''' The Report Base Data Context Limit Object Class
''' </summary>
<Serializable(), _
 System.Xml.Serialization.XmlRoot("ReportDataContextLimit"), _
 System.Xml.Serialization.XmlType("ReportDataContextLimit"), _
 Editor(GetType(ReportDataContextLimitEditor), GetType(UITypeEditor)), _
 TypeConverter(GetType(ReportDataContextLimitPropertiesConverter))> _
Public Class ReportDataContextLimit
	Inherits ReportItemBase

	''' <summary>
	''' These fields back the limit properties and are written to XML only through those properties.
	''' Renaming a property breaks loading of reports saved under the old element name.
	''' </summary>
	Private _LimitType As ValueTypes
	Private _LimitStart As Integer
	Private _LimitValue As Integer
	Private _LimitQuery As String
	Private _LimitName As String

#Region " Properties "

	''' <summary>
	''' The Limit Type as either a Literal, XQuery or Python Expression.
	''' </summary>
	<DisplayName("Limit Type"), _
	Category("Data Limits"), _
	Description("The Limit Type as either a Literal, XQuery or Python Expression.")> _
	Public Property LimitType() As ValueTypes
		Get
			Return Nothing
		End Get
		Set(value As ValueTypes)

		End Set
	End Property

	''' <summary>
	''' The Limit Start for the Data Context.
	''' </summary>
	<DisplayName("Limit Start"), _
	Category("Data Limits"), _
	Description("The Limit Start for the Data Context.")> _
	Public Property LimitStart() As Integer
		Get
			Return 0
		End Get
		Set(value As Integer)

		End Set
	End Property

	''' <summary>
	''' The Limit Value for the Data Context. Zero specifies there is no Limit and -1 specifies Zero Contexts should be included.
	''' </summary>
	<DisplayName("Limit Value"), _
	Category("Data Limits"), _
	Description("The Limit Value for the Data Context. Zero specifies there is no Limit and -1 specifies Zero Contexts should be included.")> _
	Public Property LimitValue() As Integer
		Get
			Return 0
		End Get
		Set(value As Integer)

		End Set
	End Property

	''' <summary>
	''' The Limit Query for the Data Context.
	''' </summary>
	<DisplayName("Limit Query"), _
	Category("Data Limits"), _
	Description("The Limit Query for the Data Context."), _
	Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
	Public Property LimitQuery() As String
		Get
			Return Nothing
		End Get
		Set(value As String)

		End Set
	End Property

	''' <summary>
	''' The Name of the Shared Limit Query for the Data Context.
	''' </summary>
	<DisplayName("Limit Name"), _
	Category("Data Limits"), _
	Description("The Name of the Shared Limit Query for the Data Context."), _
	TypeConverter(GetType(ReportDataQueriesList))> _
	Public Property LimitName() As String
		Get
			Return Nothing
		End Get
		Set(value As String)

		End Set
	End Property

	''' <summary>
	''' HasLimit is excluded from XML and hidden from the grid, so it is never stored and loading a
	''' report cannot set it.
	''' </summary>
	<Xml.Serialization.XmlIgnore(), Browsable(False)> _
	Public ReadOnly Property HasLimit() As Boolean
		Get
			Return True
		End Get
	End Property

#End Region

End Class

''' <summary>
''' The DataContextLimit PropertiesConverter Class
''' </summary>
Public Class ReportDataContextLimitPropertiesConverter
	Inherits ReportBasePropertiesConverter

	''' <summary>
	''' Returns whether this converter can convert the object to the specified type, using the specified context.
	''' </summary>
	Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
		Return True
	End Function

	''' <summary>
	''' Returns whether this converter can convert an object to the given destination type using the context.
	''' </summary>
	Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
		Return True
	End Function

	''' <summary>
	''' Converts the given value object to the specified type, using the specified context and culture information.
	''' </summary>
	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal info As System.Globalization.CultureInfo, ByVal value As Object) As Object
		Return Nothing
	End Function

	''' <summary>
	''' Converts the given value object to the specified type, using the specified context and culture information.
	''' </summary>
	Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal info As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
		Return Nothing
	End Function


End Class

End Namespace
