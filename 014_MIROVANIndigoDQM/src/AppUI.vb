Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.ContentEditor
Imports MIROVAN.DataEncryptTool
Imports MIROVAN.ContentConvertor
Imports MIROVAN.DataConnect.Core

''' <summary>
''' The AppUI class providers members to manage & access the app's documents, views and forms.
''' </summary>
''' <remarks></remarks>
Public Class AppUI
  Inherits DataAssetDesigner.AppUI

  ''' <summary>
  ''' One shared instance serves the whole process. It stays Nothing until it is assigned, so
  ''' readers must check for Nothing first.
  ''' </summary>
  Public Shared Property ReportingDataView As frmDataAdmin

  ''' <summary>
  ''' Runs once, before the first use of any shared member of this class.
  ''' </summary>
  Shared Sub New()

  End Sub

#Region " App View Helpers "

  ''' <summary>
  ''' Shows the Key Metrics Designer Manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowReportDesigner()

  End Sub


  ''' <summary>
  ''' Shows/Activates the rich text editor
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowRTFEditor(Optional ByVal LoadFile As String = "", Optional ByVal OpenFile As String = "")

  End Sub


  ''' <summary>
  ''' Shows/Activates the html editor
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowHTMLEditor()

  End Sub

  ''' <summary>
  ''' Shows the encyrption tool
  ''' </summary>
  ''' <param name="txtEncrypt">Predifined text to encrypt </param>
  ''' <param name="frmOwner">Owner form for the encyrption tool</param>
  ''' <remarks></remarks>
  Public Shared Sub ShowEncryptionTool(Optional ByVal txtEncrypt As String = "", Optional ByVal frmOwner As Form = Nothing)

  End Sub


  ''' <summary>
  ''' Shows the decyrption tool
  ''' </summary>
  ''' <param name="frmOwner">Owner form for the decryption tool</param>
  ''' <remarks></remarks>
  Public Shared Sub ShowDecryptionTool(Optional ByVal frmOwner As Form = Nothing)

  End Sub

  ''' <summary>
  ''' Shows the file decryption tool
  ''' </summary>
  ''' <param name="frmOwner">Owner form for the decryption tool</param>
  ''' <remarks></remarks>
  Public Shared Sub ShowFileEncryptionTool(Optional ByVal frmOwner As Form = Nothing)

  End Sub

  ''' <summary>
  ''' Shows the encrypt settings dialog
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowEncryptionSettings()

  End Sub

  ''' <summary>
  ''' Shows the app status window
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowSystemStatus()

  End Sub

  ''' <summary>
  ''' Shows the Data Administration manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowDataAdmin()

  End Sub

  ''' <summary>
  ''' Shows the Data Management manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowDataManagementTools()

  End Sub

  ''' <summary>
  ''' Shows the Reporting View
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowReportingView()

  End Sub

  ''' <summary>
  ''' Shows the Schedule Manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowExecutionSchedules()

  End Sub

  ''' <summary>
  ''' Shows the SearchTerm Manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowSearchDataQueries()

  End Sub

  ''' <summary>
  ''' Shows the RSSFeed Server
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowRSSFeeds()

  End Sub

  ''' <summary>
  ''' Shows the data mapping designer
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowDataMappingDesigner(Optional ByVal objname As String = "")

  End Sub

#End Region


#Region " App AddIns "


#End Region


End Class
