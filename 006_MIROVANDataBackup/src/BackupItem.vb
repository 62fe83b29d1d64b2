Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Serializable governs binary serialization, which still writes DataItem; XmlIgnore only keeps
''' DataItem out of XmlSerializer output.
''' </summary>
<Serializable()> _
Public Class BackupItem

    ''' <summary>
    ''' XmlSerializer writes these members by name, so renaming one stops saved items from loading.
    ''' Binary serialization stores the underlying number, so reordering changes what saved items
    ''' mean. DataType defaults to DataTable, the zero member, when never set.
    ''' </summary>
    Public Enum DataTypes
        DataTable
        XML
        CSV
        JSon
    End Enum

#Region "Properties"
    ''' <summary>
    '''     The Name of the Data Backup Item.
    ''' </summary>
    <Category("Backup Item")> _
    <DisplayName("Data Name")> _
    <Description("The Name of the Data Backup Item.")> _
    <[ReadOnly](True)> _
    Public Property DataName() As String
    ''' <summary>
    '''     The Index of the Backup Item.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataIndex() As Integer
    ''' <summary>
    '''     The Name of the Data File for the Backup Item.
    ''' </summary>
    <Category("Backup File")> _
    <DisplayName("Data File")> _
    <Description("The Name of the Data File for the Backup Item.")> _
    <[ReadOnly](True)> _
    Public Property DataFile() As String
    ''' <summary>
    '''     The Name of the Data Schema File for the Backup Item.
    ''' </summary>
    <Category("Backup File")> _
    <DisplayName("Schema File")> _
    <Description("The Name of the Data Schema File for the Backup Item.")> _
    <[ReadOnly](True)> _
    Public Property SchemaFile() As String
    ''' <summary>
    '''     The Data Size of the Backup Item in Bytes.
    ''' </summary>
    <Category("Backup Item")> _
    <DisplayName("Data Size")> _
    <Description("The Data Size of the Backup Item in Bytes.")> _
    <[ReadOnly](True)> _
    Public Property DataSize() As Long
    ''' <summary>
    '''     The Row Count of the Backup Item Data Table if applicable.
    ''' </summary>
    <Category("Backup Item")> _
    <DisplayName("Row Count")> _
    <Description("The Row Count of the Backup Item Data Table if applicable.")> _
    <[ReadOnly](True)> _
    Public Property RowCount() As Integer
    ''' <summary>
    '''     Include the Backup Item in the Operation.
    ''' </summary>
    <Category("Backup Item")> _
    <DisplayName("Included")> _
    <Description("Include the Backup Item in the Operation.")> _
    Public Property Included() As Boolean = True
    ''' <summary>
    '''     The Data Item of the Backup Item for the Operation.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Public Property DataItem() As Object
    ''' <summary>
    '''     The Data Type of the Data Backup Item.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataType() As DataTypes
#End Region

End Class
