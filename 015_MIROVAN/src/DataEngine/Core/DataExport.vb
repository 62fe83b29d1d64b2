Imports System.IO
Imports System.Xml
Imports System.Web

Namespace DataEngine.Core

    ''' <summary>
    ''' Class for Converting the Export Data from a File.
    ''' </summary>
    Public Class DataExport

        Private msRep As HttpResponse
        Private expTitle As String

        ''' <summary>
        ''' Enumerative for Export Formatting.
        ''' </summary>
        Public Enum ExportFormat
            ''' <summary>
            ''' Numbering starts at 1, so an ExportFormat left at 0 matches no Case in Save.
            ''' </summary>
            CSV = 1
            Excel = 2
        End Enum


        ''' <summary>
        ''' Constructor
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New(oTitle As String)
            Me.expTitle = oTitle
        End Sub


        ''' <summary>
        ''' Saves the Contents of the Data Table to the Export Text File.
        ''' </summary>
        Public Sub Save(ByVal exportTable As DataTable, ByVal formatType As ExportFormat, ByVal filePath As String)
            Dim dsContents As DataSet = New DataSet("IDRD_Export_DataSet")
            Select Case formatType
                Case ExportFormat.CSV
                    ' A DataTable can belong to only one DataSet, so a copy is added. Adding
                    ' exportTable itself would throw if it already belongs to a set.
                    dsContents.Tables.Add(exportTable.Copy)
                    Call SaveCsv(dsContents, Nothing, Nothing, formatType, filePath)
                Case ExportFormat.Excel
            End Select
        End Sub


        ''' <summary>
        ''' Saves the Contents of the Data Table to the Export Text File.
        ''' </summary>
        Public Sub Save(ByVal exportTable As DataTable, ByVal colArr() As Integer, ByVal formatType As ExportFormat, ByVal filePath As String)
            Dim dsContents As DataSet = New DataSet("IDRD_Export_DataSet")
            Select Case formatType
                Case ExportFormat.CSV
                    dsContents.Tables.Add(exportTable.Copy)
                    Call SaveCsv(dsContents, Nothing, Nothing, formatType, filePath)
                Case ExportFormat.Excel
            End Select
        End Sub


        ''' <summary>
        ''' Saves the Contents of the Data Table to the Export Text File.
        ''' </summary>
        Public Sub Save(ByVal exportTable As DataTable, ByVal colArr() As Integer, ByVal colNames() As String, ByVal formatType As ExportFormat, ByVal filePath As String)
            Dim dsContents As DataSet = New DataSet("IDRD_Export_DataSet")
            Select Case formatType
                Case ExportFormat.CSV
                    Dim selTable As DataTable = New DataTable(exportTable.TableName)
                    For i As Integer = 0 To colArr.Length - 1
                        selTable.Columns.Add(colNames(i), exportTable.Columns(colArr(i)).DataType)
                    Next
                    For Each srcRow As DataRow In exportTable.Rows
                        Dim selValues(colArr.Length - 1) As Object
                        For i As Integer = 0 To colArr.Length - 1
                            selValues(i) = srcRow(colArr(i))
                        Next
                        selTable.Rows.Add(selValues)
                    Next
                    dsContents.Tables.Add(selTable)
                    Call SaveCsv(dsContents, Nothing, Nothing, formatType, filePath)
                Case ExportFormat.Excel
            End Select
        End Sub


        ''' <summary>
        ''' Saves the Contents of the Data Table Collection to the Export Text File.
        ''' </summary>
        Public Sub Save(ByVal exportTables As DataTableCollection, ByVal formatType As ExportFormat, ByVal filePath As String)
            Dim dsContents As DataSet = New DataSet("IDRD_Export_DataSet")
            Dim dtCtr, dtCount As Integer

            ' Count - 1 gives -1 for an empty collection, so the loop does not run.
            dtCount = exportTables.Count - 1
            For dtCtr = 0 To dtCount
                ' Each table is copied for the same reason as in the single-table Save.
                dsContents.Tables.Add(exportTables(dtCtr).Copy)
            Next
        End Sub


        ''' <summary>
        ''' Saves the Content of the Data Set to the Export Text File.
        ''' </summary>
        Public Sub Save(ByVal exportSet As DataSet, ByVal formatType As ExportFormat, ByVal filePath As String)
            Dim dsContents As DataSet = New DataSet("IDRD_Export_DataSet")
            Dim dtCtr, dtCount As Integer

            dtCount = exportSet.Tables.Count - 1
            For dtCtr = 0 To dtCount
                ' Each table is copied because a table already owned by exportSet cannot be added
                ' to a second DataSet.
                dsContents.Tables.Add(exportSet.Tables(dtCtr).Copy)
            Next
        End Sub


        ''' <summary>
        ''' Saves the Contents of the Data Table to a XML Text File.
        ''' </summary>
        Private Sub SaveXml(ByVal exportTypes As DataSet, ByVal Fields() As String, ByVal newFields() As String, ByVal formatType As ExportFormat, ByVal filePath As String)
            Dim fsw As XmlTextWriter = Nothing
            Dim dsReader As XmlDataDocument

            fsw = New XmlTextWriter(filePath, System.Text.Encoding.UTF8)
            dsReader = New XmlDataDocument(exportTypes)

            ' The header opens the document and the IDRD_Export element before the data is saved
            ' into the same writer.
            WriteXmlHeader(fsw, Fields, newFields, ExportFormat.Excel)

            dsReader.Save(fsw)
            fsw.Flush()
            ' Close also ends the IDRD_Export element that WriteXmlHeader leaves open.
            fsw.Close()
        End Sub


        ''' <summary>
        ''' Saves the Contents of the Data Table to a CSV Text File.
        ''' </summary>
        Private Sub SaveCsv(ByVal exportTypes As DataSet, ByVal colName() As String, ByVal newColName() As String, ByVal formatType As ExportFormat, ByVal filePath As String)
            Dim fsw As StreamWriter = Nothing
            Dim trow As Integer
            Dim tcol As Integer
            Dim tline As String

            ' This StreamWriter constructor creates the file, or overwrites it if it already
            ' exists.
            fsw = New StreamWriter(filePath)
            ' Only Tables(0) is written, one line per row, with no header line.
            For trow = 0 To exportTypes.Tables(0).Rows.Count - 1
                tline = ""

                For tcol = 0 To exportTypes.Tables(0).Columns.Count - 1
                    ' Each value is written as its ToString text, quoted when it holds a comma, quote
                    ' or line break, followed by a comma. DBNull gives an empty field.
                    Dim tval As String = exportTypes.Tables(0).Rows(trow).Item(tcol).ToString
                    If tval.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then tval = """" + tval.Replace("""", """""") + """"
                    tline = tline + tval + ","
                Next

                ' This drops the trailing comma: values 1 and a build "1,a," and are written as
                ' "1,a". A table with no columns writes an empty line.
                If tline.Length > 0 Then tline = tline.Substring(0, tline.Length - 1)
                fsw.WriteLine(tline)
            Next trow
            fsw.Flush()
            fsw.Close()
        End Sub


        ''' <summary>
        ''' Outputs the XML Document to the Text Writer.
        ''' </summary>
        Private Sub WriteXmlHeader(ByVal fsw As XmlTextWriter, ByVal colName() As String, ByVal newColName() As String, ByVal formatType As ExportFormat)
            fsw.WriteStartDocument()

            fsw.WriteComment("Test Comment")

            fsw.WriteStartElement("IDRD_Export")

        End Sub


    End Class


End Namespace
