Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.Common
Imports System.ServiceModel
Namespace DataReportEngine
   <Serializable()> <XmlType("ReportBaseItem"), XmlRoot("ReportBaseItem")> Public Class ReportBaseItem
      Inherits ReportBaseOutput
      ''' <summary>
      ''' Stays Nothing until Name is set; none of the constructors here assigns it, and NameLength
      ''' depends on it.
      ''' </summary>
      Dim m_Name As String
      Dim m_Comments As String
      Public Sub New()
      End Sub
      Public Sub New(ByVal e As String)
      End Sub
      Public Sub New(ByVal e As Report)
      End Sub
      Public Sub New(ByVal e As String, ByVal p As Report)
      End Sub
      ''' <summary>
      ''' Returns or Sets the Name of the Report Item.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns String. Report Item Name.</returns>
      ''' <remarks></remarks>
      <DisplayName("Name"), Description("The Name of the Report Item."), [Category]("Report Item")> Public Overridable Property Name() As String
         Get
            Return m_Name
         End Get
         Set(ByVal value As String)
            m_Name = value
            NotifyPropertyChanged("Name")
         End Set
      End Property
      ''' <summary>
      ''' Returns or Sets the Comments for the Report Item.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns String. Report Item Comments.</returns>
      ''' <remarks></remarks>
      <DisplayName("Comments"), Description("The Comments for the Report Item."), [Category]("Report Item"), Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Overridable Property Comments() As String
         Get
            Return m_Comments
         End Get
         Set(ByVal value As String)
            m_Comments = value
            NotifyPropertyChanged("Comments")
         End Set
      End Property
      ''' <summary>
      ''' Returns the Length of the Name.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns Integer. Name Length.</returns>
      ''' <remarks></remarks>
      <Browsable(False), XmlIgnore()> Public ReadOnly Property NameLength() As Integer
         Get
            ' Gives 0 while Name is Nothing or empty.
            ' Browsable(False) and XmlIgnore keep this derived value out of the grid and the saved
            ' XML.
            Return If(m_Name Is Nothing, 0, m_Name.Length)
         End Get
      End Property
      ''' <summary>
      ''' Returns the Name of the Report Item.
      ''' </summary>
      ''' <returns>Returns String. Report Item Name.</returns>
      ''' <remarks></remarks>
      Public Overrides Function ToString() As String
         ' Names the item in lists and the grid; gives Nothing until Name is set.
         Return Name
      End Function
   End Class
   Public Class ReportItemTextEditor
      Inherits UITypeEditor
      Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
         ' Drop-down style for Comments; the base EditValue returns the value unchanged.
         Return UITypeEditorEditStyle.DropDown
      End Function
      Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
         Return MyBase.EditValue(context, provider, value)
      End Function
   End Class
   Public Class ReportXMLEditor
      Inherits UITypeEditor
      Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
         ' Modal opens a dialog instead of a drop-down; the value still comes back unchanged from
         ' the base.
         Return UITypeEditorEditStyle.Modal
      End Function
      Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
         Return MyBase.EditValue(context, provider, value)
      End Function
   End Class
End Namespace
