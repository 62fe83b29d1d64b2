Imports System.ComponentModel
Imports MIROVAN.Common
Imports System.Drawing.Design
Imports System.Xml.Schema
Imports System.Xml.Serialization
Namespace DataReportEngine
   ''' <summary>
   ''' Image output whose file reference is optional. Every reference setter checks m_File for
   ''' Nothing before forwarding to it.
   ''' </summary>
   <Serializable()> <Editor(GetType(ReportBaseImageEditor), GetType(UITypeEditor)), XmlRoot("ReportBaseImage"), XmlType("ReportBaseImage")> Public Class ReportBaseImage
      Inherits ReportBaseOutput
      Dim m_File As ReportImageFile
      Dim m_CopyLocal As Boolean
      Public Sub New()
      End Sub
      Public Sub New(ByVal e As String)
      End Sub
      ''' <summary>
      ''' Returns or Sets the Image Filename Location.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns ReportImageFile. Image Filename Location.</returns>
      ''' <remarks></remarks>
      <RefreshProperties(RefreshProperties.All), Editor(GetType(UIImageFilenameEditor), GetType(UITypeEditor)), DisplayName("File"), Category("Report Image"), Description("The Location of the File for the Report Image as specified by a URI.")> Public Property ContentFile() As ReportImageFile
         Get
            Return m_File
         End Get
         Set(ByVal value As ReportImageFile)
            m_File = value
            ' Raised under "File", the display name, not the property name ContentFile; listeners
            ' must match "File".
            NotifyPropertyChanged("File")
         End Set
      End Property
      ''' <summary>
      ''' Returns or Sets if the Image is copied to the local Report Output Folder.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns Boolean. True if the Image is copied locally or False if not.</returns>
      ''' <remarks></remarks>
      <DisplayName("Copy Local"), Category("Report Image"), Description("Copies the Image to the local Report Output Folder.")> _
      Public Property CopyLocal() As Boolean
         Get
            Return m_CopyLocal
         End Get
         Set(ByVal value As Boolean)
            m_CopyLocal = value
            NotifyPropertyChanged("CopyLocal")
         End Set
      End Property
      ''' <summary>
      ''' Returns if the Image is Valid.
      ''' </summary>
      ''' <returns>Returns Boolean. Image is Valid, True or False</returns>
      ''' <remarks></remarks>
      Public Function IsValid() As Boolean
         Return False
      End Function
      ''' <summary>
      ''' Returns the URI (Filename Path) of the Image.
      ''' </summary>
      ''' <returns>Returns String. URI for Image.</returns>
      ''' <remarks></remarks>
      Public Overridable Function GetURI() As String
         Return Nothing
      End Function
      ''' <summary>
      ''' Returns the URI for an Image based on a specific Output Location.
      ''' </summary>
      ''' <param name="e">Specifies the URI Location.</param>
      ''' <returns>Returns a String for the Generated URI.</returns>
      ''' <remarks></remarks>
      Public Overridable Function GetURI(ByVal e As String) As String
         Return Nothing
      End Function
      ''' <summary>
      ''' Outputs the Background Image from a css style.
      ''' </summary>
      ''' <returns>Returns String</returns>
      ''' <remarks></remarks>
      Public Function OutputBackImage() As String
         Return Nothing
      End Function
      Public Overrides Sub SetReport(ByVal Owner As Report)
         ' Sets the report directly without calling MyBase.SetReport, then passes it on to the
         ' file.
         m_Report = Owner
         If Not m_File Is Nothing Then
            m_File.SetReport(Owner)
         End If
      End Sub
      Public Overrides Sub SetParent(ByVal Parent As ReportBase)
         m_Parent = Parent
         ' With no parent, the current m_Report is kept rather than cleared.
         If Parent Is Nothing = False Then
            m_Report = Parent.Report
         End If
         If Not m_File Is Nothing Then
            m_File.SetParent(Parent)
         End If
      End Sub
      Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
         MyBase.SetItem(Owner, Parent)
         If Not m_File Is Nothing Then
            ' The file receives the image's own parent p, not this image, unlike ReportBaseField,
            ' which passes itself.
            m_File.SetItem(Owner, Parent)
         End If
      End Sub
      ''' <summary>
      ''' Sets the References for the Report Items.
      ''' </summary>
      ''' <param name="Owner">The Report Reference</param>
      ''' <param name="Parent">The Parent Object</param>
      ''' <param name="contextItem">The Source of the Setting</param>
      ''' <remarks></remarks>
      Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
         MyBase.SetItem(Owner, Parent, contextItem)
         If Not m_File Is Nothing Then
            m_File.SetItem(Owner, Parent, contextItem)
         End If
      End Sub
   End Class
   ''' <summary>
   ''' Class-level editor shown as a drop-down; the base EditValue returns the value unchanged.
   ''' </summary>
   Public Class ReportBaseImageEditor
      Inherits UITypeEditor
      Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
         Return UITypeEditorEditStyle.DropDown
      End Function
      Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
         Return MyBase.EditValue(context, provider, value)
      End Function
   End Class
End Namespace
