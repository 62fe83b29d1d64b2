Imports System.ComponentModel
Imports MIROVAN.Common
Imports System.Drawing.Design
Imports System.Xml.Schema
Imports System.Xml.Serialization
Namespace DataReportEngine
   ''' <summary>
   ''' Image with a size and a hidden flag. Both properties are Overridable and raise a notification
   ''' named after the property.
   ''' </summary>
   <Serializable()> <XmlType("ReportBaseImaging"), XmlRoot("ReportBaseImaging")> Public Class ReportBaseImaging
      Inherits ReportBaseImage
      ''' <summary>
      ''' Stays Nothing until Size is set; no constructor here assigns it.
      ''' </summary>
      Dim m_Size As ReportItemSize
      Dim m_Hidden As Boolean
      Public Sub New()
      End Sub
      Public Sub New(ByVal e As String, ByVal p As String)
      End Sub
      Public Sub New(ByVal e As String, ByVal p As String, ByVal s As String)
      End Sub
      ''' <summary>
      ''' Returns or Sets the Report Image Size.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns ReportItemSize. Image Size</returns>
      ''' <remarks></remarks>
      <DisplayName("Size"), Description("The Report Image Size."), [Category]("Report Image")> Public Overridable Property Size() As ReportItemSize
         Get
            Return m_Size
         End Get
         Set(ByVal value As ReportItemSize)
            m_Size = value
            NotifyPropertyChanged("Size")
         End Set
      End Property
      ''' <summary>
      ''' Returns if a Report Image Output is Hidden.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns Boolean. True if Hidden or False if not.</returns>
      ''' <remarks></remarks>
      <Category("Report Item"), DisplayName("Hidden"), Description("Builds for Contextual Data but Hides the Report Item Output.")> Public Overridable Property Hidden() As Boolean
         Get
            Return m_Hidden
         End Get
         Set(ByVal value As Boolean)
            ' Defaults to False, so an image is output unless this is set.
            m_Hidden = value
            NotifyPropertyChanged("Hidden")
         End Set
      End Property
   End Class
End Namespace
