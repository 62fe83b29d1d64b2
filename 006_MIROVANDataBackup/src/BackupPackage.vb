Imports System.IO
Imports System.Xml.Serialization
Imports MIROVAN.DataEngine.Core

''' <summary>
''' The backup a DataSourceBackupForm runs: the data source connection it backs up and the folder
''' the backup is written to.
''' </summary>
Public Class BackupPackage

    Public Property DataSourceConnection As MIROVAN.DataAssetEngine.DataSourceConnection

    Public Property Directory As String

    ''' <summary>
    ''' The tables of a database, or the files of a file source, that the backup holds.
    ''' </summary>
    Public Property Items As New List(Of BackupItem)

    ''' <summary>
    ''' Set to stop a backup or restore after the item it is on.
    ''' </summary>
    Public Property Cancelled As Boolean

    ''' <summary>
    ''' The item list a backup folder holds, saved as XML beside the item files.
    ''' </summary>
    Public Const PackageFileName As String = "BackupPackage.xml"

    ''' <summary>
    ''' Raised after each item is backed up or restored, with a line for the log.
    ''' </summary>
    Public Event ItemExecuted(ByVal item As BackupItem, ByVal message As String)

    Private ReadOnly Property Source As DataSource
        Get
            Return New DataSource(DataSourceConnection.DataSourceType, DataSourceConnection.ConnectionString)
        End Get
    End Property

    Private Function GetDataAccessLayer() As DataAccessLayer
        Return New DataAccessLayer(DataSourceConnection.DataSourceType, DataSourceConnection.ConnectionString)
    End Function

#Region "Items"

    ''' <summary>
    ''' Lists what the data source holds: each table of a database (a SELECT of it is backed up),
    ''' or the file of a file source and each file of a directory source.
    ''' </summary>
    Public Sub LoadItems()
        Items.Clear()
        If Source.IsDataBase Then
            For Each name As String In GetTableNames()
                Items.Add(New BackupItem With {.DataName = name, .DataIndex = Items.Count, .DataType = BackupItem.DataTypes.DataTable,
                                               .DataFile = name & ".xml", .SchemaFile = name & ".xsd"})
            Next
        Else
            Dim path As String = DataSourceConnection.ConnectionString
            Dim files As String() = If(IO.Directory.Exists(path), IO.Directory.GetFiles(path), {path})
            For Each file As String In files
                Items.Add(New BackupItem With {.DataName = IO.Path.GetFileName(file), .DataIndex = Items.Count, .DataFile = IO.Path.GetFileName(file),
                                               .DataType = GetFileDataType(file), .DataSize = New FileInfo(file).Length})
            Next
        End If
    End Sub

    Private Shared Function GetFileDataType(ByVal file As String) As BackupItem.DataTypes
        Select Case IO.Path.GetExtension(file).ToLowerInvariant()
            Case ".xml" : Return BackupItem.DataTypes.XML
            Case ".csv" : Return BackupItem.DataTypes.CSV
            Case ".json" : Return BackupItem.DataTypes.JSon
        End Select
        Return BackupItem.DataTypes.DataTable
    End Function

    ''' <summary>
    ''' The base tables of the database the connection opens, from the provider's schema.
    ''' </summary>
    Public Function GetTableNames() As List(Of String)
        Dim dal As DataAccessLayer = GetDataAccessLayer()
        Try
            dal.Open()
            Dim database As String = dal.DBConnection.Database
            Dim names As New List(Of String)
            For Each row As DataRow In dal.DBConnection.GetSchema("Tables").Rows
                Dim schema As String = row("table_schema").ToString()
                If row("table_type").ToString() <> "BASE TABLE" OrElse {"pg_catalog", "information_schema"}.Contains(schema) Then Continue For
                If DataSourceConnection.DataSourceType = DataSourceTypes.MySQL AndAlso schema <> database Then Continue For
                names.Add(row("table_name").ToString())
            Next
            names.Sort(StringComparer.Ordinal)
            Return names
        Finally
            dal.Close()
        End Try
    End Function

    ''' <summary>
    ''' The row count and size of a table item (its data as XML), or the size of a file item.
    ''' </summary>
    Public Function GetItemData(ByVal item As BackupItem) As DataTable
        If item.DataType <> BackupItem.DataTypes.DataTable OrElse Not Source.IsDataBase Then
            item.DataSize = New FileInfo(GetSourceFile(item)).Length
            Return Nothing
        End If
        Dim dal As DataAccessLayer = GetDataAccessLayer()
        Try
            Dim table As DataTable = dal.ExecuteDataSet("SELECT * FROM " & QuoteName(item.DataName)).Tables(0)
            table.TableName = item.DataName
            Dim text As New StringWriter()
            table.WriteXml(text)
            item.RowCount = table.Rows.Count
            item.DataSize = text.ToString().Length
            Return table
        Finally
            dal.Close()
        End Try
    End Function

    Private Function QuoteName(ByVal name As String) As String
        If DataSourceConnection.DataSourceType = DataSourceTypes.MySQL Then Return "`" & name & "`"
        Return """" & name & """"
    End Function

    Private Function GetSourceFile(ByVal item As BackupItem) As String
        Dim path As String = DataSourceConnection.ConnectionString
        Return If(IO.Directory.Exists(path), IO.Path.Combine(path, item.DataFile), path)
    End Function

#End Region

#Region "Package File"

    ''' <summary>
    ''' Writes the item list to the package file of the backup folder.
    ''' </summary>
    Public Sub Save()
        Using writer As New StreamWriter(IO.Path.Combine(Directory, PackageFileName))
            Dim serializer As New XmlSerializer(GetType(List(Of BackupItem)))
            serializer.Serialize(writer, Items)
        End Using
    End Sub

    ''' <summary>
    ''' Reads the item list of a backup folder (or of its zip, when the backup was compressed).
    ''' </summary>
    Public Sub Open()
        Dim folder As String = GetBackupFolder()
        Open(folder)
        If folder <> Directory Then IO.Directory.Delete(folder, True)
    End Sub

    Private Sub Open(ByVal folder As String)
        Using reader As New StreamReader(IO.Path.Combine(folder, PackageFileName))
            Dim serializer As New XmlSerializer(GetType(List(Of BackupItem)))
            Items = DirectCast(serializer.Deserialize(reader), List(Of BackupItem))
        End Using
    End Sub

    ''' <summary>
    ''' The folder that holds the backup's files: the backup folder, or where its zip is unpacked.
    ''' </summary>
    Private Function GetBackupFolder() As String
        If IO.Directory.Exists(Directory) OrElse Not File.Exists(Directory & ".zip") Then Return Directory
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Backup" & Guid.NewGuid().ToString("N"))
        IO.Compression.ZipFile.ExtractToDirectory(Directory & ".zip", folder)
        Return folder
    End Function

#End Region

#Region "Backup and Restore"

    ''' <summary>
    ''' Writes each included item into the backup folder (a table as its rows in XML and its schema
    ''' as XSD, a file as a copy), then the item list; with Compressed, the folder becomes a zip of
    ''' the same name. Returns the number of items written.
    ''' </summary>
    Public Function Backup(Optional ByVal Compressed As Boolean = False) As Integer
        Dim count As Integer = 0
        IO.Directory.CreateDirectory(Directory)
        For Each item As BackupItem In Items.Where(Function(i) i.Included).ToList()
            If Cancelled Then Exit For
            Dim table As DataTable = GetItemData(item)
            If table Is Nothing Then
                File.Copy(GetSourceFile(item), IO.Path.Combine(Directory, item.DataFile), True)
            Else
                table.WriteXml(IO.Path.Combine(Directory, item.DataFile))
                table.WriteXmlSchema(IO.Path.Combine(Directory, item.SchemaFile))
            End If
            count += 1
            RaiseEvent ItemExecuted(item, "Backed up " & item.DataName & If(table Is Nothing, "", " (" & item.RowCount & " rows)"))
        Next
        Save()
        If Compressed Then
            If File.Exists(Directory & ".zip") Then File.Delete(Directory & ".zip")
            IO.Compression.ZipFile.CreateFromDirectory(Directory, Directory & ".zip")
            IO.Directory.Delete(Directory, True)
        End If
        Return count
    End Function

    ''' <summary>
    ''' Puts each included item of the backup back: a table's rows replace those of the table (which
    ''' is made when missing), a file is copied back over the source's file. An item left out of the
    ''' list before is left out. Returns the number of items restored.
    ''' </summary>
    Public Function Restore() As Integer
        Dim folder As String = GetBackupFolder()
        Dim excluded As List(Of String) = Items.Where(Function(i) Not i.Included).Select(Function(i) i.DataName).ToList()
        Open(folder)
        Items.Where(Function(i) excluded.Contains(i.DataName)).ToList().ForEach(Sub(i) i.Included = False)
        Dim count As Integer = 0
        Dim tables As List(Of String) = If(Source.IsDataBase, GetTableNames(), Nothing)
        For Each item As BackupItem In Items.Where(Function(i) i.Included).ToList()
            If Cancelled Then Exit For
            If tables Is Nothing Then
                File.Copy(IO.Path.Combine(folder, item.DataFile), GetSourceFile(item), True)
            Else
                Dim table As New DataTable
                table.ReadXmlSchema(IO.Path.Combine(folder, item.SchemaFile))
                table.ReadXml(IO.Path.Combine(folder, item.DataFile))
                RestoreTable(item.DataName, table, tables.Contains(item.DataName))
            End If
            count += 1
            RaiseEvent ItemExecuted(item, "Restored " & item.DataName & If(tables Is Nothing, "", " (" & item.RowCount & " rows)"))
        Next
        If folder <> Directory Then IO.Directory.Delete(folder, True)
        Return count
    End Function

    Private Sub RestoreTable(ByVal name As String, ByVal table As DataTable, ByVal exists As Boolean)
        Dim dal As DataAccessLayer = GetDataAccessLayer()
        Try
            Dim columns As IEnumerable(Of DataColumn) = table.Columns.Cast(Of DataColumn)()
            If exists Then
                dal.ExecuteNonQuery("DELETE FROM " & QuoteName(name))
            Else
                dal.ExecuteNonQuery("CREATE TABLE " & QuoteName(name) & " (" & String.Join(", ", columns.Select(Function(c) QuoteName(c.ColumnName) & " " & GetSqlType(c.DataType))) & ")")
            End If
            Dim insert As String = "INSERT INTO " & QuoteName(name) & " (" & String.Join(", ", columns.Select(Function(c) QuoteName(c.ColumnName))) & ") VALUES (" & String.Join(", ", columns.Select(Function(c) "@p" & c.Ordinal)) & ")"
            For Each row As DataRow In table.Rows
                dal.ClearCommand()
                For Each column As DataColumn In table.Columns
                    dal.AddParameter("@p" & column.Ordinal, row(column))
                Next
                dal.ExecuteNonQuery(insert)
            Next
        Finally
            dal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The column type a missing table is made with, for a column's .NET type.
    ''' </summary>
    Private Function GetSqlType(ByVal columnType As Type) As String
        Dim postgre As Boolean = DataSourceConnection.DataSourceType = DataSourceTypes.Postgre
        Select Case Type.GetTypeCode(columnType)
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.Int32, TypeCode.UInt16 : Return "INTEGER"
            Case TypeCode.Int64, TypeCode.UInt32, TypeCode.UInt64 : Return "BIGINT"
            Case TypeCode.Decimal : Return "DECIMAL(38,10)"
            Case TypeCode.Single, TypeCode.Double : Return If(postgre, "DOUBLE PRECISION", "DOUBLE")
            Case TypeCode.Boolean : Return "BOOLEAN"
            Case TypeCode.DateTime : Return If(postgre, "TIMESTAMP", "DATETIME")
        End Select
        If columnType Is GetType(Byte()) Then Return If(postgre, "BYTEA", "LONGBLOB")
        Return "TEXT"
    End Function

#End Region

End Class
