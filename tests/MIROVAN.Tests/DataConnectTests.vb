Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core

Public Class DataConnectTests
    Inherits LicensedTest

    <Fact>
    Public Sub DataConnection_SavedAsXml_KeepsItsConnectionStringEncryptedAndLoadsBack()
        Dim connection As New DataConnection With {
            .Name = "Sales",
            .DataSourceType = DataSourceTypes.Postgre,
            .ConnectionString = "Host=localhost;Database=sales;Password=secret"}

        Dim xml As String = connection.Serialize()
        Assert.DoesNotContain("secret", xml)

        Dim loaded = DirectCast(connection.Deserialize(New IO.StringReader(xml)), DataConnection)
        Assert.Equal("Sales", loaded.Name)
        Assert.Equal(DataSourceTypes.Postgre, loaded.DataSourceType)
        Assert.Equal("Host=localhost;Database=sales;Password=secret", loaded.ConnectionString)
    End Sub

    <Fact>
    Public Sub DataConnectDialog_TakesTheTypeAndStringChosenInItsForm()
        Dim chosen As New DataConnectionBase(DataSourceTypes.MySQL) With {.ConnectionString = "Server=db;Database=sales"}
        Using form As New DataConnectionForm(chosen)
            Dim dialog As New DataConnectDialog()
            dialog.PopulateData(form)

            Assert.Equal(DataSourceTypes.MySQL, dialog.DataSourceType)
            Assert.Equal("Server=db;Database=sales", dialog.ConnectionString)
            Assert.Equal(DataSourceTypes.MySQL, dialog.DataConnection.DataSourceType)
        End Using
    End Sub

End Class
