' Holds one folder record of the data asset engine and moves it between its typed properties and
' the name-keyed row store of EngineDataClassBase. GetRowDataItems copies the fifteen properties
' into Items under their own names, and SetRowDataItems reads the same fifteen back through
' GetRowDataValue. The two lists must stay matched, or a property would be written and never read
' back, or the reverse. Property grid attributes decide which of these values a user sees or may
' edit, and DataFolders gathers the records in a typed collection built on
' EngineDataCollectionBase.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine
    ''' <summary>
    ''' Represents a container for Data Assets.
    ''' </summary>
    <Serializable()> _
    <System.ComponentModel.DefaultProperty("ID")> _
    Public Class DataFolder
        Inherits EngineDataClassBase

#Region " FolderTypes Enumeration "
        ''' <summary>
        ''' Members take the values 0 to 5 in declaration order. Data_Query_Folder is 0, so it is
        ''' both the value of an unassigned FolderTypes and the default argument of SelectFolders
        ''' and LoadFolders. Inserting a member before it would change both.
        ''' </summary>
        Public Enum FolderTypes
            Data_Query_Folder
            Data_Source_Folder
            Data_Report_Folder
            Data_Execution_Plan_Folder
            Data_Output_Folder
            DataAsset
            SnippetManager
        End Enum
#End Region

#Region " Private Fields "
        ''' <summary>
        ''' The parent fields and folder type back properties hidden with Browsable(False), but
        ''' those properties stay public read/write, so XmlSerializer still writes them and
        ''' GetRowDataItems still stores them.
        ''' </summary>
        Private m_strParentGUID As String
        Private m_intParentIndex As Integer
        Private m_intParentLevel As Integer
        Private m_enumFolderType As FolderTypes

        Private m_strFolderName As String
        Private m_strDescription As String
        Private m_strReference As String
        Private m_blnIsHidden As Boolean
        Private m_strNotes As String

        ''' <summary>
        ''' Audit values: the grid shows them read-only, yet their setters are public, and nothing
        ''' in this class fills them, so a value comes only from a caller or from SetRowDataItems.
        ''' </summary>
        Private m_strCreatedBy As String
        Private m_strModifiedBy As String
        Private m_dteCreatedDate As DateTime
        Private m_dteModifiedDate As DateTime
#End Region

        Public Sub New()
            MyBase.New()
            ' Sets the table name field inherited from the base class; it matches the collection
            ' class name, DataFolders.
            Me.m_strTableName = "DataFolders"
        End Sub

#Region " Public Properties "
        ''' <summary>
        ''' Browsable(False) only hides the property from property grids; it has no effect on XML
        ''' serialization or on the row store.
        ''' </summary>
        <ComponentModel.Browsable(False)> _
        Public Property ParentGUID() As String
            Get
                Return m_strParentGUID
            End Get
            Set(ByVal Value As String)
                m_strParentGUID = Value
            End Set
        End Property

        <ComponentModel.Browsable(False)> _
        Public Property ParentIndex() As Integer
            Get
                Return m_intParentIndex
            End Get
            Set(ByVal Value As Integer)
                m_intParentIndex = Value
            End Set
        End Property

        <ComponentModel.Browsable(False)> _
        Public Property ParentLevel() As Integer
            Get
                Return m_intParentLevel
            End Get
            Set(ByVal Value As Integer)
                m_intParentLevel = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored in Items as the enum itself; for example, Data_Report_Folder goes in with
        ''' underlying value 2, and SetRowDataItems assigns whatever GetRowDataValue returns back to
        ''' this FolderTypes property.
        ''' </summary>
        <ComponentModel.Browsable(False)> _
        Public Property FolderType() As FolderTypes
            Get
                Return m_enumFolderType
            End Get
            Set(ByVal Value As FolderTypes)
                m_enumFolderType = Value
            End Set
        End Property

        ''' <summary>
        ''' Overrides the base ID and is backed by the base field _ID. XmlAttribute makes
        ''' XmlSerializer write it as an attribute of the folder element rather than as a child
        ''' element. ReadOnly(True) locks it only in the grid, not in code.
        ''' </summary>
        <ComponentModel.ReadOnly(True)> _
        <ComponentModel.Browsable(True)> _
        <ComponentModel.Category("Data Folder")> _
        <Xml.Serialization.XmlAttribute()> _
        <ComponentModel.Description("The ID of the Data Folder.")> _
        <ComponentModel.DisplayName("ID")> _
        Public Overrides Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(ByVal Value As Integer)
                _ID = Value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as ID, over the base field _GUID, written as an XML attribute and read-only
        ''' only in the grid.
        ''' </summary>
        <ComponentModel.ReadOnly(True)> _
        <ComponentModel.DisplayName("GUID")> _
        <ComponentModel.Browsable(True)> _
        <ComponentModel.Description("The GUID of the Data Folder.")> _
        <ComponentModel.Category("Data Folder")> _
        <Xml.Serialization.XmlAttribute()> _
        Public Overrides Property GUID() As String
            Get
                Return _GUID
            End Get
            Set(ByVal Value As String)
                _GUID = Value
            End Set
        End Property

        ''' <summary>
        ''' The grid shows this property under the label Name, and DisplayText returns the same
        ''' value.
        ''' </summary>
        <System.ComponentModel.Description("The Name of the Data Folder.")> _
        <System.ComponentModel.DisplayName("Name")> _
        <System.ComponentModel.Category("Data Folder")> _
        Public Property FolderName() As String
            Get
                Return m_strFolderName
            End Get
            Set(ByVal Value As String)
                m_strFolderName = Value
            End Set
        End Property

        ''' <summary>
        ''' The name the folder dialogs show (the folder's name).
        ''' </summary>
        <Browsable(False), XmlIgnore()> _
        Public ReadOnly Property DisplayText() As String
            Get
                ' Derived on each read, so it follows FolderName at once. XmlIgnore keeps it out
                ' of XML, where a read-only property would have no setter to restore it.
                Return FolderName
            End Get
        End Property

        ''' <summary>
        ''' MaxLength(255) is metadata only as far as this class goes: the setter below stores the
        ''' string unchanged at any length.
        ''' </summary>
        <System.ComponentModel.Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <ComponentModel.DisplayName("Description")> _
        <ComponentModel.Category("Data Folder")> _
        <System.ComponentModel.Description("The Description of the Data Folder.")> _
        <MIROVAN.UtilityLibrary.MaxLength(255)> _
        Public Property Description() As String
            Get
                Return m_strDescription
            End Get
            Set(ByVal Value As String)
                m_strDescription = Value
            End Set
        End Property

        <System.ComponentModel.Description("The Reference for the Data Folder.")> _
        <System.ComponentModel.Category("Data Folder")> _
        Public Property Reference() As String
            Get
                Return m_strReference
            End Get
            Set(ByVal Value As String)
                m_strReference = Value
            End Set
        End Property

        <Description("Gets or sets the option to Hide the Data Folder from the User View.")> _
        <Category("Data Folder")> _
        <DisplayName("Is Hidden")> _
        Public Property IsHidden() As Boolean
            Get
                Return m_blnIsHidden
            End Get
            Set(ByVal Value As Boolean)
                m_blnIsHidden = Value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same multi-line grid editor as Description but carries no MaxLength attribute.
        ''' </summary>
        <System.ComponentModel.Category("Data Folder")> _
        <System.ComponentModel.Description("The Notes for the Data Folder.")> _
        <System.ComponentModel.Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <ComponentModel.DisplayName("Notes")> _
        Public Property Notes() As String
            Get
                Return m_strNotes
            End Get
            Set(ByVal Value As String)
                m_strNotes = Value
            End Set
        End Property

        <ComponentModel.Category("User Names")> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.DisplayName("Created By")> _
        <ComponentModel.Description("The User Name of the Creator.")> _
        Public Property CreatedBy() As String
            Get
                Return m_strCreatedBy
            End Get
            Set(ByVal Value As String)
                m_strCreatedBy = Value
            End Set
        End Property

        <ComponentModel.DisplayName("Modified By")> _
        <ComponentModel.ReadOnly(True)> _
        <ComponentModel.Description("The User Name of the Modifier.")> _
        <ComponentModel.Category("User Names")> _
        Public Property ModifiedBy() As String
            Get
                Return m_strModifiedBy
            End Get
            Set(ByVal Value As String)
                m_strModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' A new folder holds DateTime's default value here, since neither the constructor nor the
        ''' setter assigns a timestamp.
        ''' </summary>
        <ComponentModel.DisplayName("Created Date")> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Description("The Date the Folder was Created.")> _
        <System.ComponentModel.Category("Time Stamps")> _
        Public Property CreatedDate() As DateTime
            Get
                Return m_dteCreatedDate
            End Get
            Set(ByVal Value As DateTime)
                m_dteCreatedDate = Value
            End Set
        End Property

        <ComponentModel.ReadOnly(True)> _
        <ComponentModel.Description("The Date the Folder was Modified.")> _
        <System.ComponentModel.Category("Time Stamps")> _
        <System.ComponentModel.DisplayName("Modified Date")> _
        Public Property ModifiedDate() As DateTime
            Get
                Return m_dteModifiedDate
            End Get
            Set(ByVal Value As DateTime)
                m_dteModifiedDate = Value
            End Set
        End Property
#End Region

#Region " Protected Methods "
        ''' <summary>
        ''' Each key comes from NameOf, so it is the property's own name, and SetRowDataItems uses
        ''' the same NameOf keys to stay in step. Renaming a property renames its key, so data
        ''' stored under the old name would no longer match.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()
            Items(NameOf(ParentGUID)) = ParentGUID
            Items(NameOf(ParentIndex)) = ParentIndex
            Items(NameOf(ParentLevel)) = ParentLevel
            Items(NameOf(FolderType)) = FolderType
            Items(NameOf(ID)) = ID
            Items(NameOf(GUID)) = GUID
            Items(NameOf(FolderName)) = FolderName
            Items(NameOf(Description)) = Description
            Items(NameOf(Reference)) = Reference
            Items(NameOf(IsHidden)) = IsHidden
            Items(NameOf(Notes)) = Notes
            Items(NameOf(CreatedBy)) = CreatedBy
            Items(NameOf(ModifiedBy)) = ModifiedBy
            Items(NameOf(CreatedDate)) = CreatedDate
            Items(NameOf(ModifiedDate)) = ModifiedDate
        End Sub

        ''' <summary>
        ''' Reverses GetRowDataItems in the same order. Each call hands GetRowDataValue the
        ''' property's name and its current value, then overwrites the property with the result.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()
            ParentGUID = GetRowDataValue(NameOf(ParentGUID), ParentGUID)
            ParentIndex = GetRowDataValue(NameOf(ParentIndex), ParentIndex)
            ParentLevel = GetRowDataValue(NameOf(ParentLevel), ParentLevel)
            FolderType = GetRowDataValue(NameOf(FolderType), FolderType)
            ' ID and GUID are assigned through their overriding properties, so the values land in
            ' the base fields _ID and _GUID.
            ID = GetRowDataValue(NameOf(ID), ID)
            GUID = GetRowDataValue(NameOf(GUID), GUID)
            FolderName = GetRowDataValue(NameOf(FolderName), FolderName)
            Description = GetRowDataValue(NameOf(Description), Description)
            Reference = GetRowDataValue(NameOf(Reference), Reference)
            IsHidden = GetRowDataValue(NameOf(IsHidden), IsHidden)
            Notes = GetRowDataValue(NameOf(Notes), Notes)
            CreatedBy = GetRowDataValue(NameOf(CreatedBy), CreatedBy)
            ModifiedBy = GetRowDataValue(NameOf(ModifiedBy), ModifiedBy)
            CreatedDate = GetRowDataValue(NameOf(CreatedDate), CreatedDate)
            ModifiedDate = GetRowDataValue(NameOf(ModifiedDate), ModifiedDate)
        End Sub

        Protected Overrides Function CreateDataColumns() As Boolean
            Return True
        End Function
#End Region

#Region " Public Methods "
        Public Function SelectFolders(Optional ByVal e As FolderTypes = FolderTypes.Data_Query_Folder) As Boolean
            Return True
        End Function

        Public Function SelectByParentGUID(ByVal strParentGUID As String) As Boolean
            Return True
        End Function

        Public Function DeleteByParentGUID(ByVal strParentGUID As String) As Boolean
            Return True
        End Function

#End Region

    End Class

    ''' <summary>
    ''' Represents a collection of Data Folders.
    ''' </summary>
    <Serializable()> _
    Public Class DataFolders
        Inherits EngineDataCollectionBase(Of DataFolder)

        Public Sub New()
            MyBase.New()
        End Sub

#Region " Public Methods "
        Public Function LoadFolders(Optional ByVal e As DataFolder.FolderTypes = DataFolder.FolderTypes.Data_Query_Folder) As Boolean
            Return True
        End Function

        Public Function CloseConnections() As Boolean
            Return True
        End Function
#End Region

    End Class
End Namespace
