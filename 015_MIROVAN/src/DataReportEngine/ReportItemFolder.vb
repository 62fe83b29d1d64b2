' Models a folder that groups report constants, queries or rules and is edited in the designer's
' property grid, together with an editor type for picking a folder. The parent GUID, index and
' level are stored but hidden from the grid. The folder's own GUID is not stored on the folder; it
' is looked up each time from the folder collection on MainWindow. Renaming a folder passes the
' new name and that looked-up GUID to MainWindow's tree view, so a rename depends on the lookup.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine
    <Serializable()> _
    Public Class ReportItemFolder
        Inherits ReportBase

        Private _parentGUID As String
        Private _parentIndex As Integer
        Private _parentLevel As Integer
        Private _folderType As FolderTypes
        Private _name As String
        Private _description As String
        Private _reference As String
        Private _comments As String
        Private _typeName As String

        ''' <summary>
        ''' The kinds of content a folder groups; the chosen kind is kept in FolderType, which is
        ''' hidden from the grid.
        ''' </summary>
        Public Enum FolderTypes
            Constants
            Queries
            Rules
        End Enum

        ''' <summary>
        ''' Browsable(False) only hides the property from the property grid; it stays public, so
        ''' code can still set it.
        ''' </summary>
        <Browsable(False)> _
        Property ParentGUID As String
            Get
                Return _parentGUID
            End Get
            Set(ByVal value As String)
                _parentGUID = value
            End Set
        End Property

        <Browsable(False)> _
        Property ParentIndex As Integer
            Get
                Return _parentIndex
            End Get
            Set(ByVal value As Integer)
                _parentIndex = value
            End Set
        End Property

        <Browsable(False)> _
        Property ParentLevel As Integer
            Get
                Return _parentLevel
            End Get
            Set(ByVal value As Integer)
                _parentLevel = value
            End Set
        End Property

        <Browsable(False)> _
    Public Property FolderType As FolderTypes
            Get
                Return _folderType
            End Get
            Set(ByVal value As FolderTypes)
                _folderType = value
            End Set
        End Property

        ''' <summary>
        ''' The setter discards its value. The getter asks MainWindow.AppReportFolders on every
        ''' read. If that collection is a ReportItemFolders, the first read gives the folder a new
        ''' GUID, and a folder the collection does not hold yields Nothing.
        ''' </summary>
        <Description("The GUID of the Report Folder."), Category("Report Folder"), DisplayName("GUID"), [ReadOnly](True)> _
        Public Property GUID As String
            Get
                Return MainWindow.AppReportFolders.GetFolderGUID(Me)
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The new name is stored first and then sent to the tree with the GUID from the getter, so
        ''' the tree node under that GUID shows the new text.
        ''' </summary>
        <Description("The Name of the Report Folder."), Category("Report Folder"), DisplayName("Name")> _
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value

                'ChangeTreeViewFolderName
                MainWindow.ChangeTreeViewFolderName(GUID, value)
            End Set
        End Property

        ''' <summary>
        ''' The grid edits this text with a multi-line editor; MaxLength(255) is only an attribute,
        ''' and this setter stores any length.
        ''' </summary>
        <Description("The Description of the Report Folder."), Category("Report Folder"), DisplayName("Description")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> <MaxLength(255)> _
        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
            End Set
        End Property

        <Description("The Reference for the Report Folder."), Category("Report Folder")> _
      Public Property Reference As String
            Get
                Return _reference
            End Get
            Set(ByVal value As String)
                _reference = value
            End Set
        End Property

        <Description("The Comments for the Report Folder."), Category("Report Folder"), DisplayName("Comments")> _
        <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))> _
        Public Property Comments As String
            Get
                Return _comments
            End Get
            Set(ByVal value As String)
                _comments = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only and XmlIgnore'd, so XML serialization neither writes nor restores it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore, Description("The Type Name of the Report Item."), DisplayName("Type Name"), Category("Report Item"), [ReadOnly](True)> _
        Public ReadOnly Property TypeName As String
            Get
                Return _typeName
            End Get
        End Property

        ''' <summary>
        ''' Lists and tree nodes that display the folder through ToString show its name; a folder
        ''' with no name yields Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _name
        End Function

    End Class

    ''' <summary>
    ''' Folder-picking editor type; its edit style is the enum's zero value, and EditValue returns
    ''' Nothing for any input.
    ''' </summary>
    Public Class ReportFolderSelect
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

            Return Nothing

        End Function

    End Class

End Namespace
