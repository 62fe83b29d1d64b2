Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core
Imports Xunit

''' <summary>
''' Issue 39: the data connection controls and dialog test what they describe (PostgreSQL and
''' MariaDB on loopback, files and folders written here), and the application shell's dialogs.
''' </summary>
Public Class Issue39DataConnectShellTests
    Inherits LicensedTest

    Private Const MariaDb As String = "Server=127.0.0.1;Port=3306;Database=mirovan;Uid=mirovan;Pwd=mirovan"
    Private Const Postgres As String = "Host=127.0.0.1;Port=5432;Database=mirovan;Username=mirovan;Password=mirovan"

    ' Runs the action while closing each message box it shows; gives back caption and text of each.
    Private Shared Function MessagesShownBy(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.GetType().Name.Contains("MessageBox") Then
                            Dim text As String = f.Text
                            For Each field As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                                If field.FieldType Is GetType(String) Then text &= "|" & CStr(field.GetValue(f))
                            Next
                            seen.Add(text)
                            f.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return seen
    End Function

    Private Shared Function TempPath(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "i39-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name)
    End Function

    <Fact>
    Public Sub DatabaseConnectionControl_KeepsEachFieldAndConnectsToMariaDb()
        Using control As New DatabaseConnectionUI.DatabaseConnectionForm()
            control.ConnectionString = MariaDb
            Assert.Equal("127.0.0.1", control.ServerName)
            Assert.Equal("mirovan", control.DataBase)
            Assert.Equal("mirovan", control.UserID)
            Assert.Equal("mirovan", control.Password)
            Assert.Contains("port=3306", control.ConnectionString.ToLowerInvariant())
            Assert.True(control.IsValid)
            Dim results As New List(Of Boolean)
            Dim shown = MessagesShownBy(
                Sub()
                    results.Add(control.TestConnection())
                    control.PasswordTextBox.Text = "wrong"
                    results.Add(control.TestConnection())
                End Sub)
            Assert.Equal({True, False}, results.ToArray())
            Assert.Equal(1, shown.Count)
            Assert.Contains("Access denied", shown(0))
        End Using
    End Sub

    <Fact>
    Public Sub FileSourceControls_TestTheFileOrFolderTheyName()
        Dim csv As String = TempPath("orders.csv")
        File.WriteAllText(csv, "id,name" & vbLf & "1,pen" & vbLf & "2,ink")
        Dim xml As String = TempPath("orders.xml")
        File.WriteAllText(xml, "<orders><order id=""1""/><order id=""2""/></orders>")
        Dim broken As String = TempPath("broken.xml")
        File.WriteAllText(broken, "<orders><order>")
        Dim xlsx As String = TempPath("orders.xlsx")
        Using book As New ClosedXML.Excel.XLWorkbook()
            Dim sheet = book.AddWorksheet("Orders")
            sheet.Cell(1, 1).Value = "id" : sheet.Cell(2, 1).Value = 1 : sheet.Cell(3, 1).Value = 2
            book.SaveAs(xlsx)
        End Using

        Using csvControl As New DataCsvUriUI.DataCsvReaderForm(), dirControl As New DataDirXmlUI.DataDirToXmlForm(),
              xmlControl As New DataUriXmlForms.XmlDataUriDialog(), xlsxControl As New DataUriXlsxForms.XlsxDataUriDialog(),
              xlsControl As New DataUriXlsbForms.XlsbDataUriDialog()
            csvControl.ConnectionString = csv
            Assert.Equal("orders", csvControl.DataBase)
            Assert.Equal(csv, csvControl.GetCsvReader().File)
            dirControl.ConnectionString = Path.GetDirectoryName(csv)
            Assert.Equal(Path.GetDirectoryName(csv), dirControl.GetXmlBuilder().Path)
            xmlControl.ConnectionString = xml
            Assert.Equal("orders", xmlControl.DataBase)
            xlsxControl.ConnectionString = xlsx
            Assert.Equal(xlsx, xlsxControl.ConnectionString)

            Dim results As New List(Of Boolean)
            Dim shown = MessagesShownBy(
                Sub()
                    results.Add(csvControl.TestConnection())
                    results.Add(dirControl.TestConnection())
                    results.Add(xmlControl.TestConnection())
                    results.Add(xlsxControl.TestConnection())
                    csvControl.ConnectionString = "/no/such.csv" : results.Add(csvControl.TestConnection())
                    dirControl.ConnectionString = "/no/dir" : results.Add(dirControl.TestConnection())
                    xmlControl.ConnectionString = broken : results.Add(xmlControl.TestConnection())
                    xlsControl.ConnectionString = "/no/such.xls" : results.Add(xlsControl.TestConnection())
                End Sub)
            Assert.Equal({True, True, True, True, False, False, False, False}, results.ToArray())
            Assert.Equal(4, shown.Count)
            Assert.Contains("such.csv", shown(0))
            Assert.Contains("/no/dir", shown(1))
            Assert.Contains("Test Connection Failed", shown(2))
        End Using
    End Sub

    <Fact>
    Public Sub DataConnectDialog_TestsTheConnectionItDescribes()
        Dim shown = MessagesShownBy(
            Sub()
                Call New DataConnectDialog(DataSourceTypes.Postgre, Postgres).TestConnection()
                Call New DataConnectDialog(DataSourceTypes.MySQL, MariaDb.Replace("Pwd=mirovan", "Pwd=wrong")).TestConnection()
                Call New DataConnectDialog(DataSourceTypes.CSV, "/no/such.csv").TestConnection()
            End Sub)
        Assert.Equal(3, shown.Count)
        Assert.Contains("Succeeded", shown(0))
        Assert.Contains("Failed", shown(1))
        Assert.Contains("Access denied", shown(1))
        Assert.Contains("such.csv", shown(2))
    End Sub

End Class
