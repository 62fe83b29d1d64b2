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

End Class
