' Names the export formats and the source kinds of the data connection layer. Each source kind
' carries a readable label in a DescriptionAttribute from System.ComponentModel. Only enumerations
' live here, with no state and no call order.
Imports System.ComponentModel

Namespace DataConnect.Core
#Region " Enumerations "

    ''' <summary>
    ''' This has the same four names and values as DataEngine.Core.DataExportTypes but is a separate
    ''' type, so passing one where the other is expected needs a cast through Integer.
    ''' </summary>
    Public Enum DataExportTypes As Integer
        XML = 0
        CSV = 1
        JSon = 2
        XLSX = 3
    End Enum

    ''' <summary>
    ''' Same names and values as MIROVAN.DataEngine.Core.DataSourceTypes, yet a distinct type;
    ''' converting between them needs a cast through Integer. The display text lives in the
    ''' Description attributes, not in the member names.
    ''' </summary>
    Public Enum DataSourceTypes As Integer
        ''' <summary>
        ''' None is 0, the default of any unset field of this type, so such a field carries this
        ''' label.
        ''' </summary>
        <Description("No Data Source Type Specified!")>
        None = 0
        <Description("Data Source is a Microsoft SQL Server")>
        Microsoft_SQL_Server = 1
        <Description("Data Source is a Microsoft Access (MDB) File")>
        Microsoft_Access = 2
        <Description("Data Source is a Object Linking and Embedding, Database")>
        OleDB = 3
        <Description("Data Source uses Open Database Connectivity (ODBC)")>
        ODBC = 4
        <Description("Data Source is an Extensible Markup Language (XML) File")>
        XML = 5
        <Description("Data Source is a Comma-Separated Values (CSV) File")>
        CSV = 6
        ''' <summary>
        ''' XLS and XLSX are separate kinds, 7 and 8, for the older binary Excel file and the
        ''' OpenXml one.
        ''' </summary>
        <Description("Data Source is a Excel 97, 2000, XP, 2003, 2001, v.X, 2004 (Mac) File")>
        XLS = 7
        <Description("Data Source is a CFB+ZIP OpenXml Excel 2007 and newer File")>
        XLSX = 8
        <Description("Data Source is a MySQL Database")>
        MySQL = 9
        <Description("Data Source is an Oracle Database")>
        Oracle = 10
        <Description("Data Source is a Postgre SQL Database")>
        Postgre = 11
        <Description("Data Source is a Firebird SQL Database")>
        Firebird = 12
        <Description("Data Source is a Directory / File Enumerator")>
        Dir_To_XML = 13
        <Description("Data Source is a JavaScript Object Notation (JSon) File")>
        JSon = 14
        <Description("Data Source is an XML Web Service")>
        Web_Service_XML = 15
        <Description("Data Source is a JSon Web Service")>
        Web_Service_JSon = 16
        ''' <summary>
        ''' Web_Scraper_Single takes a single page, while Web_Scraper_Multi takes a file that lists
        ''' page URLs.
        ''' </summary>
        <Description("Data Source is a Website / Webpage for Web Scraping to XML Data")>
        Web_Scraper_Single = 17
        <Description("Data Source is a File of Website / Webpage URLs for Web Scraping")>
        Web_Scraper_Multi = 18
    End Enum

#End Region
End Namespace
