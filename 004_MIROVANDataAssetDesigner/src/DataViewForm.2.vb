Imports MIROVAN.ContentEditor
Imports MIROVAN.ContentEditor.Core
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.PasswordVault
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.XmlEditor
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports MIROVAN.DataEngine.DataCommands

Partial Public Class DataViewForm
    Inherits Form

    Implements IMRUClient

    Private WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents OpenTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenDataXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SaveDataXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuDataExecuteSeparator As System.Windows.Forms.ToolStripSeparator

#Region "Variables"

#Region "Data"

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to the export form's events. Assigning a
    ''' new instance moves those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Private WithEvents DataExportForm As DataExportForm

    Public Property DataName As String

    ''' <summary>
    ''' Typed as Object, so any value is accepted at compile time. It stays Nothing until a caller
    ''' sets it.
    ''' </summary>
    Public Property DataSource As Object

    Public Property DataXML As String

    Public Property DataXSD As String

    Public Property DataNamespace As DataNamespace

    Public Property DataProcessing As DataProcessing

#End Region

#Region "Properties"

    Public Property DataDiagram() As Boolean = True

    Public Property ConnectionString As String

    ''' <summary>
    ''' Has no initializer, so it holds the enum's zero value until a caller sets it.
    ''' </summary>
    Public Property DataSourceType As DataSourceTypes

    Public Property AllowNonDataSet As Boolean = True

    Public Property DataFilter As DataSetFilter

    ''' <summary>
    ''' The Editor attribute makes a property grid edit this collection with ScreenCollectionEditor.
    ''' With no initializer, the collection is Nothing until assigned.
    ''' </summary>
    <TitleAttribute("Data Filter")>
    <System.ComponentModel.Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <BaseNameAttribute("TableName")>
    Public Property DataFilters() As DataSetFilters

    Public Property EnableFiltering As Boolean = True

    Public Property EnableMultiFiltering As Boolean = True

    Public Property EnableEditing As Boolean = True

    Public Property EnableDataTree As Boolean = True

#End Region

    Public Property OverrideText As String

    Public Property XPathOnly As Boolean = True

    ''' <summary>
    ''' Like DataSourceType, this starts at the enum's zero value.
    ''' </summary>
    Public Property DataView As DataViews

    Public Property ViewLocked As Boolean = True

    ''' <summary>
    ''' This also starts at the enum's zero value.
    ''' </summary>
    Public Property FilterType As FilterTypes

    Public Property DisableNewFileTitle As Boolean = True

    Public Property ShowOKCancel() As Boolean = True

    Public Property ShowCancel() As Boolean = True

    Public Property ShowClose() As Boolean = True

    Public Property CanConnect() As Boolean = True

#End Region

    ''' <summary>
    ''' Takes a file picked from the recent files list as the form's file.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        mFileName = fileName
    End Sub

End Class
