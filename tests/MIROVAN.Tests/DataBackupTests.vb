Imports System.IO
Imports System.Xml.Serialization
Imports MIROVAN.DataBackup

Public Class DataBackupTests
    Inherits LicensedTest

    <Fact>
    Public Sub BackupItems_SavedAsXml_LoadBackByNameWithoutTheirData()
        Dim items As New List(Of BackupItem) From {
            New BackupItem With {.DataName = "Orders", .DataFile = "Orders.xml", .SchemaFile = "Orders.xsd",
                                 .DataSize = 2048, .RowCount = 12, .Included = False, .DataType = BackupItem.DataTypes.CSV,
                                 .DataItem = New DataTable("Orders")},
            New BackupItem With {.DataName = "Notes"}}
        Dim serializer As New XmlSerializer(GetType(List(Of BackupItem)))
        Dim text As New StringWriter()
        serializer.Serialize(text, items)

        Dim loaded As List(Of BackupItem) = DirectCast(serializer.Deserialize(New StringReader(text.ToString())), List(Of BackupItem))

        Assert.Contains("<DataType>CSV</DataType>", text.ToString())
        Assert.Equal("Orders.xsd", loaded(0).SchemaFile)
        Assert.Equal(12, loaded(0).RowCount)
        Assert.False(loaded(0).Included)
        Assert.Null(loaded(0).DataItem)
        Assert.True(loaded(1).Included)
        Assert.Equal(BackupItem.DataTypes.DataTable, loaded(1).DataType)
    End Sub

End Class
