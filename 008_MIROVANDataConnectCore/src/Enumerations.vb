''' <summary>
''' Values are sequential, not bit flags, so combining them is meaningless: XML Or CSV (5 Or 6)
''' gives 7, which is XLS. None = 0 is the default of an unset variable, so it marks a source
''' type never chosen.
''' </summary>
<Xml.Serialization.XmlType("DataConnectSourceTypes")>
Public Enum DataSourceTypes
    '''<summary>No Data Source Type Specified!</summary>
    <ComponentModel.Description("No Data Source Type Specified!")> None = 0
    '''<summary>Data Source is a Microsoft SQL Server</summary>
    <ComponentModel.Description("Data Source is a Microsoft SQL Server")> Microsoft_SQL_Server = 1
    '''<summary>Data Source is a Microsoft Access (MDB) File</summary>
    <ComponentModel.Description("Data Source is a Microsoft Access (MDB) File")> Microsoft_Access = 2
    '''<summary>Data Source is a Object Linking and Embedding, Database</summary>
    <ComponentModel.Description("Data Source is a Object Linking and Embedding, Database")> OleDB = 3
    '''<summary>Data Source uses Open Database Connectivity (ODBC)</summary>
    <ComponentModel.Description("Data Source uses Open Database Connectivity (ODBC)")> ODBC = 4
    '''<summary>Data Source is an Extensible Markup Language (XML) File</summary>
    <ComponentModel.Description("Data Source is an Extensible Markup Language (XML) File")> XML = 5
    '''<summary>Data Source is a Comma-Separated Values (CSV) File</summary>
    <ComponentModel.Description("Data Source is a Comma-Separated Values (CSV) File")> CSV = 6
    '''<summary>Data Source is a Excel 97, 2000, XP, 2003, 2001, v.X, 2004 (Mac) File</summary>
    <ComponentModel.Description("Data Source is a Excel 97, 2000, XP, 2003, 2001, v.X, 2004 (Mac) File")> XLS = 7
    '''<summary>Data Source is a CFB+ZIP OpenXml Excel 2007 and newer File</summary>
    <ComponentModel.Description("Data Source is a CFB+ZIP OpenXml Excel 2007 and newer File")> XLSX = 8
    '''<summary>Data Source is a MySQL Database</summary>
    <ComponentModel.Description("Data Source is a MySQL Database")> MySQL = 9
    '''<summary>Data Source is an Oracle Database</summary>
    <ComponentModel.Description("Data Source is an Oracle Database")> Oracle = 10
    '''<summary>Data Source is a Postgre SQL Database</summary>
    <ComponentModel.Description("Data Source is a Postgre SQL Database")> Postgre = 11
    '''<summary>Data Source is a Firebird SQL Database</summary>
    <ComponentModel.Description("Data Source is a Firebird SQL Database")> Firebird = 12
    '''<summary>Data Source is a Directory / File Enumerator</summary>
    <ComponentModel.Description("Data Source is a Directory / File Enumerator")> Dir_To_XML = 13
    '''<summary>Data Source is a JavaScript Object Notation (JSon) File</summary>
    <ComponentModel.Description("Data Source is a JavaScript Object Notation (JSon) File")> JSon = 14
    '''<summary>Data Source is an XML Web Service</summary>
    <ComponentModel.Description("Data Source is an XML Web Service")> Web_Service_XML = 15
    '''<summary>Data Source is a JSon Web Service</summary>
    <ComponentModel.Description("Data Source is a JSon Web Service")> Web_Service_JSon = 16
    '''<summary>Data Source is a Website / Webpage for Web Scraping to XML Data</summary>
    <ComponentModel.Description("Data Source is a Website / Webpage for Web Scraping to XML Data")> Web_Scraper_Single = 17
    '''<summary>Data Source is a File of Website / Webpage URLs for Web Scraping</summary>
    <ComponentModel.Description("Data Source is a File of Website / Webpage URLs for Web Scraping")> Web_Scraper_Multi = 18
End Enum

''' <summary>
''' Unlike DataSourceTypes, this has no None member, so every value names a real format.
''' </summary>
Public Enum DataExportTypes
    ''' <summary>
    ''' XML is 0, the default of any unset DataExportTypes variable, so an unassigned export
    ''' type means XML rather than no export.
    ''' </summary>
    XML = 0
    ''' <summary>
    ''' CSV, JSon and XLSX take implicit values 1, 2 and 3 from their order, so inserting or
    ''' reordering members renumbers every later member.
    ''' </summary>
    CSV
    JSon
    XLSX
End Enum
