Imports System.IO
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core

''' <summary>
''' The data asset engine (issue 31): queries run on file sources and on the PostgreSQL and
''' MariaDB servers on loopback, data files load for the designers, the store loads and saves.
''' Test data is written by the tests into a temporary folder.
''' </summary>
Public Class Issue31EngineTests
    Inherits LicensedTest

    Friend Const PostgreConnection As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"
    Friend Const MariaDBConnection As String = "Server=127.0.0.1;Port=3306;Uid=mirovan;Pwd=mirovan;Database=mirovan"

    Private ReadOnly m_Folder As String

    Public Sub New()
        m_Folder = Path.Combine(Path.GetTempPath(), "i31-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_Folder)
    End Sub

    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(m_Folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    Private Function OrdersCsv() As String
        Return WriteFile("orders.csv", "id,item,qty" & vbLf & "1,""pen, blue"",5" & vbLf & "2,ink,2" & vbLf & "3,pad,7" & vbLf)
    End Function

    Private Function OrdersXml() As String
        Return WriteFile("orders.xml", "<orders><order><id>1</id><item>pen</item><note><![CDATA[a & b]]></note></order><order><id>2</id><item>ink</item><note>x</note></order></orders>")
    End Function

    Private Function OrdersJson() As String
        Return WriteFile("orders.json", "{""order"":[{""id"":1,""item"":""pen""},{""id"":2,""item"":""ink""},{""id"":3,""item"":""pad""}]}")
    End Function

    <Fact>
    Public Sub CommandQuery_SelectsFromACsvFile()
        Dim query As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv()) With {.CommandText = "SELECT item, qty FROM orders.csv WHERE qty > 3 ORDER BY item DESC"}

        Assert.True(query.Execute(), query.ExecuteError)

        Assert.Equal(2, query.ResultRows)
        Dim table As DataTable = DirectCast(query.ResultData, DataSet).Tables(0)
        Assert.Equal("pen, blue", table.Rows(0)("item"))
        Assert.Equal("pad", table.Rows(1)("item"))
        Assert.Contains("<item>pad</item>", query.ResultXML)
        Assert.Contains("""pen, blue""", query.ResultCSV)
        Assert.Contains("""item"": ""pad""", query.ResultJSon)
        Assert.Contains("xs:schema", query.ResultXSD)
    End Sub

    <Fact>
    Public Sub CommandQuery_RunsXPathOnXmlAndSelectOnJsonAndXlsx()
        Dim xml As New DataCommandQuery(DataSourceTypes.XML, OrdersXml()) With {.CommandText = "/orders/order[id=2]"}
        Assert.True(xml.Execute(), xml.ExecuteError)
        Assert.Equal(1, xml.ResultRows)
        Assert.Equal("ink", DirectCast(xml.ResultData, DataSet).Tables(0).Rows(0)("item"))

        Dim json As New DataCommandQuery(DataSourceTypes.JSon, OrdersJson()) With {.CommandText = "SELECT DISTINCT item FROM order WHERE id <> '2'"}
        Assert.True(json.Execute(), json.ExecuteError)
        Assert.Equal(2, json.ResultRows)

        Dim book As String = Path.Combine(m_Folder, "orders.xlsx")
        Using workbook As New ClosedXML.Excel.XLWorkbook()
            Dim sheet = workbook.AddWorksheet("orders")
            sheet.Cell(1, 1).Value = "item" : sheet.Cell(1, 2).Value = "qty"
            sheet.Cell(2, 1).Value = "pen" : sheet.Cell(2, 2).Value = 5
            sheet.Cell(3, 1).Value = "ink" : sheet.Cell(3, 2).Value = 2
            workbook.SaveAs(book)
        End Using
        Dim xlsx As New DataCommandQuery(DataSourceTypes.XLSX, book) With {.CommandText = "SELECT * FROM orders ORDER BY item"}
        Assert.True(xlsx.Execute(), xlsx.ExecuteError)
        Assert.Equal(2, xlsx.ResultRows)
        Assert.Equal("ink", DirectCast(xlsx.ResultData, DataSet).Tables(0).Rows(0)("item"))
    End Sub

    <Fact>
    Public Sub CommandQuery_ReportsAMissingFileABrokenCommandAndAnEmptyOne()
        Dim missing As New DataCommandQuery(DataSourceTypes.CSV, Path.Combine(m_Folder, "missing.csv")) With {.CommandText = "SELECT * FROM missing"}
        Assert.False(missing.Execute())
        Assert.True(missing.HasError)
        Assert.Contains("missing.csv", missing.ExecuteError)
        Assert.False(missing.Test())

        Dim broken As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv()) With {.CommandText = "SELEC broken"}
        Assert.False(broken.Check())
        Assert.False(broken.Execute())
        Assert.Contains("SELEC broken", broken.ExecuteError)
        Assert.Null(broken.ResultData)

        Dim empty As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv())
        Assert.False(empty.Execute())
        Assert.True(empty.Test())
    End Sub

    Private Shared Sub CreateOrders(ByVal type As DataSourceTypes, ByVal connection As String, ByVal table As String)
        Dim dal As New DataAccessLayer(type, connection)
        Try
            dal.ExecuteNonQuery("CREATE TABLE " & table & " (id INTEGER, item VARCHAR(20))")
            For Each row In {New Object() {1, "pen"}, New Object() {2, "ink"}}
                dal.ClearCommand()
                dal.AddParameter("@id", row(0))
                dal.AddParameter("@item", row(1))
                Assert.Equal(1, dal.ExecuteNonQuery("INSERT INTO " & table & " (id, item) VALUES (@id, @item)"))
            Next
        Finally
            dal.Close()
        End Try
    End Sub

    Private Shared Sub DropOrders(ByVal type As DataSourceTypes, ByVal connection As String, ByVal table As String)
        Dim dal As New DataAccessLayer(type, connection)
        dal.ExecuteNonQuery("DROP TABLE " & table)
        dal.Close()
    End Sub

    <Theory>
    <InlineData(DataSourceTypes.Postgre, PostgreConnection)>
    <InlineData(DataSourceTypes.MySQL, MariaDBConnection)>
    Public Sub CommandQuery_RunsSqlOnTheDatabaseServer(ByVal type As DataSourceTypes, ByVal connection As String)
        Dim table As String = "orders_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        CreateOrders(type, connection, table)
        Try
            Dim query As New DataCommandQuery(type, connection) With {.CommandText = "SELECT id, item FROM " & table & " ORDER BY id"}
            Assert.True(query.Execute(), query.ExecuteError)
            Assert.Equal(2, query.ResultRows)
            Assert.Contains("<item>ink</item>", query.ResultXML)

            Dim dal As New DataAccessLayer(type, connection)
            Assert.Equal(2L, Convert.ToInt64(dal.ExecuteScalar("SELECT COUNT(*) FROM " & table)))
            dal.Close()

            Dim bad As New DataCommandQuery(type, connection) With {.CommandText = "SELECT nope FROM " & table}
            Assert.False(bad.Execute())
            Assert.Contains("nope", bad.ExecuteError)
        Finally
            DropOrders(type, connection, table)
        End Try
    End Sub

End Class
