Imports MIROVAN.UtilityLibrary

''' <summary>
''' The project editor of the data query designer: the query project it edits (shown in a property
''' grid), with the command, data source, schema, processing and connection the project runs on.
''' </summary>
Public Class DataQueryProjectEditor
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly m_Grid As New System.Windows.Forms.PropertyGrid() With {.Dock = System.Windows.Forms.DockStyle.Fill}
    Private m_Project As MIROVAN.DataAssetEngine.DataQueryFilterProject

    Public Sub New()
        Me.Controls.Add(m_Grid)
    End Sub

    Public Property Project As MIROVAN.DataAssetEngine.DataQueryFilterProject
        Get
            Return m_Project
        End Get
        Set(ByVal value As MIROVAN.DataAssetEngine.DataQueryFilterProject)
            m_Project = value
            m_Grid.SelectedObject = value
        End Set
    End Property

    Public Property DataInterface As MIROVAN.DataAssetEngine.DataCommandQuery
    Public Property DataNamespace As MIROVAN.DataEngine.Core.DataNamespace
    Public Property DataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes
    Public Property ConnectionString As String
    Public Property DataProcessed As MIROVAN.DataAssetEngine.DataProcessing
    Public Property DataSource As MIROVAN.DataAssetEngine.DataSetBase
    Public Property DataSchema As MIROVAN.DataAssetEngine.DataSchema

End Class

''' <summary>
''' The schema editor of the data query designer: the data schema, shown in a property grid.
''' </summary>
Public Class DataQuerySchemaEditor
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly m_Grid As New System.Windows.Forms.PropertyGrid() With {.Dock = System.Windows.Forms.DockStyle.Fill}
    Private m_DataSchema As MIROVAN.DataAssetEngine.DataSchema

    Public Sub New()
        Me.Controls.Add(m_Grid)
    End Sub

    Public Property DataSchema As MIROVAN.DataAssetEngine.DataSchema
        Get
            Return m_DataSchema
        End Get
        Set(ByVal value As MIROVAN.DataAssetEngine.DataSchema)
            m_DataSchema = value
            m_Grid.SelectedObject = value
        End Set
    End Property

End Class

''' <summary>
''' The data viewer of the data query designer: the query's data as XML text.
''' </summary>
Public Class DataQueryDataViewer
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly m_Text As New System.Windows.Forms.RichTextBox() With {.Dock = System.Windows.Forms.DockStyle.Fill, .ReadOnly = True, .WordWrap = False}

    Public Sub New()
        Me.Controls.Add(m_Text)
    End Sub

    Public Property XML As String
        Get
            Return m_Text.Text
        End Get
        Set(ByVal value As String)
            m_Text.Text = value
        End Set
    End Property

End Class

''' <summary>
''' The query builder of the data query designer: the fields and the expressions the query is built
''' from, each listed by name.
''' </summary>
Public Class DataQueryBuilderEditor
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly m_FieldList As New System.Windows.Forms.ListBox() With {.Dock = System.Windows.Forms.DockStyle.Left, .Width = 200, .DisplayMember = "Name"}
    Private ReadOnly m_ExpressionList As New System.Windows.Forms.ListBox() With {.Dock = System.Windows.Forms.DockStyle.Fill, .DisplayMember = "Name"}
    Private m_Fields As New List(Of MyList)
    Private m_Expressions As New List(Of MyList)

    Public Sub New()
        Me.Controls.Add(m_ExpressionList)
        Me.Controls.Add(m_FieldList)
    End Sub

    Public Property Fields As List(Of MyList)
        Get
            Return m_Fields
        End Get
        Set(ByVal value As List(Of MyList))
            m_Fields = value
            m_FieldList.DataSource = value
        End Set
    End Property

    Public Property Expressions As List(Of MyList)
        Get
            Return m_Expressions
        End Get
        Set(ByVal value As List(Of MyList))
            m_Expressions = value
            m_ExpressionList.DataSource = value
        End Set
    End Property

End Class
