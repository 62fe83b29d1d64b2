Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.Common
Namespace DataReportEngine
   <Serializable()> <XmlRoot("ReportBaseFormat"), XmlType("ReportBaseFormat")> Public Class ReportBaseFormat
      Inherits ReportDataFormatBase
      Dim m_DataFormat As String
      ''' <summary>
      ''' Returns or Sets the Name of the Report Data Formats delimited by bars |
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns String</returns>
      ''' <remarks></remarks>
      <DisplayName("Data Format"), Description("The Names of the Report Data Format(s) delimited by a | separator."), TypeConverterAttribute(GetType(ReportDataFormatsList)), [Category]("Report Field")> _
      Public Property DataFormat() As String
         Get
            Return m_DataFormat
         End Get
         Set(ByVal value As String)
            ' Several format names share one string, e.g. two formats stored as "A|B". The setter
            ' stores the string unsplit and unchecked.
            m_DataFormat = value
            NotifyPropertyChanged("DataFormat")
         End Set
      End Property
   End Class
End Namespace
