' Holds the data engine's value sets: export formats, source kinds with readable
' DescriptionAttribute labels, fixed field lengths, and a Shallow or Deep serialization choice.
' The source list matches DataConnect.Core's through value 18 and adds two members. Only
' enumerations live here, so nothing shares state and no call order is needed.
Imports System.ComponentModel

Namespace DataEngine.Core
#Region " Enumerations "

    ''' <summary>
    ''' Its names and values are identical to DataConnect.Core.DataExportTypes, yet converting
    ''' between the two types still needs a cast through Integer.
    ''' </summary>
    Public Enum DataExportTypes As Integer
        XML = 0
        CSV = 1
        JSon = 2
        XLSX = 3
    End Enum

    ''' <summary>
    ''' The names and values of MIROVAN.DataConnect.Core.DataSourceTypes, yet a distinct type;
    ''' converting between them needs a cast through Integer. The data engine adds SQLite (a new
    ''' data source's type) and Null_Data (no type, the same value as None).
    ''' </summary>
    Public Enum DataSourceTypes As Integer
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
        <Description("Data Source is a Website / Webpage for Web Scraping to XML Data")>
        Web_Scraper_Single = 17
        <Description("Data Source is a File of Website / Webpage URLs for Web Scraping")>
        Web_Scraper_Multi = 18
        <Description("Data Source is a SQLite Database")>
        SQLite = 19
        ''' <summary>
        ''' Null_Data shares 0 with None, so the two are equal and a 0 value cannot tell them apart.
        ''' Turning 0 into a name with ToString or Enum.GetName may give either one, so compare
        ''' values, not names.
        ''' </summary>
        <Description("No Data Source Type Specified!")>
        Null_Data = 0
    End Enum

    ''' <summary>
    ''' Each value is a maximum length, read with a cast such as CInt(NAME_FIELD_LEN), which gives
    ''' 50. Several members share a value (NAME, TYPE, PASSWORD, COMPUTER and STATUS are all 50), so
    ''' ToString does not give a unique name for those values.
    ''' </summary>
    Public Enum FIELD_LEN_CONSTANTS As Integer
        SHORT_NAME_FIELD_LEN = 20
        NAME_FIELD_LEN = 50
        LONG_NAME_FIELD_LEN = 100
        TYPE_FIELD_LEN = 50
        DESCRIPTION_FIELD_LEN = 255
        PATH_FIELD_LEN = 255
        PASSWORD_FIELD_LEN = 50
        SHORT_PASSWORD_FIELD_LEN = 30
        COMPUTER_FIELD_LEN = 50
        IP_ADDRESS_FIELD_LEN = 20
        ''' <summary>
        ''' Five characters hold every port number up to 65535.
        ''' </summary>
        PORT_FIELD_LEN = 5
        SUBJECT_FIELD_LEN = 255
        URL_FIELD_LEN = 255
        EMAIL_FIELD_LEN = 100
        TELEPHONE_FIELD_LEN = 30
        STATUS_FIELD_LEN = 50
        CATEGORIES_FIELD_LEN = 512
        POLICIES_FIELD_LEN = 512
        CONTACTS_FIELD_LEN = 512
        COUNTRY_NAME_FIELD_LEN = 20
        ENCRYPTION_KEY_FIELD_LEN = 512
        SHORT_NOTES_FIELD_LEN = 512
        SHORT_DETAILS_FIELD_LEN = 255
        DETAILS_FIELD_LEN = 512
        STANDARD_NOTES_FIELD_LEN = 1024
        NOTES_FIELD_LEN = 2048
        EXTRA_NOTES_FIELD_LEN = 4096
        WARNING_MESSAGE_FIELD_LEN = 255
        SHORT_MESSAGE_FIELD_LEN = 512
        MESSAGE_FIELD_LEN = 1024
        LOCKOUT_MESSAGE_FIELD_LEN = 1024
        VIOLATION_MESSAGE_FIELD_LEN = 1024
        SECURITY_MESSAGE_FIELD_LEN = 1024
        BODY_MESSAGE_FIELD_LEN = 8192
        SETTINGS_FIELD_LEN = 8192
        FILTER_FIELD_LEN = 1024
        CERTIFICATION_FIELD_LEN = 255
        CLASSIFICATION_FIELD_LEN = 255
    End Enum

    ''' <summary>
    ''' It has the same Shallow = 0 and Deep = 1 as the SerializationMethod enums in
    ''' DataReportEngine, RSSFeedEngine and UtilityLibrary, yet each of these is a separate type.
    ''' </summary>
    Public Enum SerializationMethod As Integer
        Shallow = 0
        Deep = 1
    End Enum

#End Region
End Namespace
