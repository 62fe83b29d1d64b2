Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    ''' <summary>
    ''' Data Source Connection Base Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    <XmlType(TypeName:="DataSourceBase")> _
    <XmlRoot("DataSourceBase")> _
    Public Class DataSourceBase
        Inherits MIROVAN.DataEngine.Core.DataSourceConnection

        ''' <summary>
        ''' Get or sets the Data Folder GUID.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(False)> _
        Public Property DataFolderGUID As String

        ''' <summary>
        ''' Gets or sets the Data Source Description.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)), _
        Description("The Description of the Data Source."), _
        Category("Data Source"), _
        MaxLength(255)> _
        Public Overridable Property Description As String

        ''' <summary>
        ''' Gets or sets the Data Source Reference.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Reference of the Data Source."), _
        Category("Data Source")> _
        Public Overridable Property Reference As String

        ''' <summary>
        ''' Gets or sets the Data Source Notes.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)), _
        Description("The Notes for the Data Source."), _
        Category("Data Source")> _
        Public Overridable Property Notes As String

        ''' <summary>
        ''' Gets or sets the Data Store Connection String for the Data Source.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)), _
        Description("Gets or sets the Connection String associated with the Data Connection."), _
        DisplayName("Connection String"), _
        Category("Data Source"), _
        XmlIgnore()> _
        Public Overrides Property ConnectionString As String
            Get
                ' This is overridden only to carry the editor and XmlIgnore attributes. The value
                ' is held by the base class, so XML serialization of this type leaves the
                ' connection string out.
                Return MyBase.ConnectionString
            End Get
            Set(value As String)
                MyBase.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Created By Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The User Name of the Creator."), _
        Category("User Names"), _
        DisplayName("Created By"), _
        [ReadOnly](True)> _
        Public Property CreatedBy As String

        ''' <summary>
        ''' Gets or sets the Modified By Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The User Name of the Modifier."), _
        Category("User Names"), _
        DisplayName("Modified By"), _
        [ReadOnly](True)> _
        Public Property ModifiedBy As String

        ''' <summary>
        ''' Gets or sets the Created Date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Date the Item was Created."), _
        Category("Time Stamps"), _
            DisplayName("Created Date"), _
        [ReadOnly](True)> _
        Public Property CreatedDate As Date

        ''' <summary>
        ''' Gets or sets the Modified Date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Date the Item was Modified."), _
        Category("Time Stamps"), _
        DisplayName("Modified Date"), _
        [ReadOnly](True)> _
        Public Property ModifiedDate As Date

#Region " Data Row Public Constants "

        ''' <summary>
        ''' Data Row Data Folder GUID.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_DATA_FOLDER_GUID As String = "DFG"

        ''' <summary>
        ''' Data Row Created By.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_CREATED_BY As String = "CRB"

        ''' <summary>
        ''' Data Row Modified By.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_MODIFIED_BY As String = "MDB"

        ''' <summary>
        ''' Data Row Created Date.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_CREATED_DATE As String = "CRD"

        ''' <summary>
        ''' Data Row Modified Date.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_MODIFIED_DATE As String = "MDD"

#End Region

        ''' <summary>
        ''' Get the Data Row Data Items.
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub GetRowDataItems()

            '  Call the Base Class Method.
            MyBase.GetRowDataItems()

            '  Set the Data Source Connection Data Values.
            Me.DataFolderGUID = Me.DataRow.GetValue(Of String)(DATA_ROW_DATA_FOLDER_GUID)
            ' The three-letter codes are the column keys in the stored row, so renaming one makes
            ' rows already saved read back without that value.
            Me.CreatedBy = Me.DataRow.GetValue(Of String)(DATA_ROW_CREATED_BY)
            Me.ModifiedBy = Me.DataRow.GetValue(Of String)(DATA_ROW_MODIFIED_BY)
            ' Both stamps are read as Date, the same type SetRowDataItems writes, so the pair
            ' round-trips without conversion here.
            Me.CreatedDate = Me.DataRow.GetValue(Of Date)(DATA_ROW_CREATED_DATE)
            Me.ModifiedDate = Me.DataRow.GetValue(Of Date)(DATA_ROW_MODIFIED_DATE)

        End Sub

        ''' <summary>
        ''' Sets the Data Row Data Items.
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub SetRowDataItems()

            '  Call the Base Class Method.
            MyBase.SetRowDataItems()

            '  Set the Data Source Connection Data Values.
            Me.DataRow.SetValue(DATA_ROW_DATA_FOLDER_GUID, Me.DataFolderGUID)
            ' Keys and value types must stay in step with GetRowDataItems, which reads them back
            ' after the base class has loaded its own items.
            Me.DataRow.SetValue(DATA_ROW_CREATED_BY, Me.CreatedBy)
            Me.DataRow.SetValue(DATA_ROW_MODIFIED_BY, Me.ModifiedBy)
            ' The audit stamps are written exactly as held. This method does not set them to the
            ' current user or time, so they must be filled in before saving.
            Me.DataRow.SetValue(DATA_ROW_CREATED_DATE, Me.CreatedDate)
            Me.DataRow.SetValue(DATA_ROW_MODIFIED_DATE, Me.ModifiedDate)

        End Sub

    End Class

End Namespace
