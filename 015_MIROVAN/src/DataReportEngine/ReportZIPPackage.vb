Imports System.Xml.Serialization
Imports MIROVAN.DataExtractEngine
Imports System.ComponentModel
Imports System.IO
Imports System.Web.HttpUtility
Imports System.Drawing.Design

Namespace DataReportEngine
''' <summary>
''' Reuses the ZIP file converter and editor, so the property grid treats a package like a
''' ReportZIPFile.
''' </summary>
<Serializable, XmlRoot("ReportZIPPackage"), XmlType(TypeName := "ReportZIPPackage")>
<TypeConverter(GetType(ReportZipFilePropertiesConverter))>
<Editor(GetType(ReportZipFileEditor), GetType(UITypeEditor))>
Public Class ReportZIPPackage
    Inherits ReportZIPFile


    Public Enum CompleteActions As Integer
        KeepAfter = 0
        DeleteAfter = 1
    End Enum

    ''' <summary>
    ''' Enum fields start at zero, so an unset value means KeepAfter.
    ''' </summary>
    Private completeActionValue As CompleteActions
    <DisplayName("Complete Action")>
	<Description("The Package Complete Action.")>
	<Category("Report File")>
	Public Property CompleteAction() As CompleteActions

		Get
			Return Nothing
		End Get

		Set(value As CompleteActions)

		End Set

	End Property


	Public Overrides Function ToString() As String

		Return Nothing

	End Function
End Class

End Namespace
