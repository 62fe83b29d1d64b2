Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.Common
Imports System.ServiceModel
Namespace DataReportEngine
   ''' <summary>
   ''' Field that nests further fields. Its reference setters walk Fields recursively, so every
   ''' descendant receives the same report.
   ''' </summary>
   <Serializable()> <XmlType("ReportBaseField"), XmlRoot("ReportBaseField")> Public Class ReportBaseField
      Inherits ReportFieldBase
      Dim m_Expressions As ReportExpressionBaseItems
      Dim m_Fields As ReportBaseFields
      Public Sub New()
      End Sub
      Public Sub New(ByVal e As String)
      End Sub
      ''' <summary>
      ''' Returns or Sets the List of Expressions for the Report Field.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns ReportExpressionBaseItems. Report Field Expressions.</returns>
      ''' <remarks></remarks>
      <ItemName("ReportExpression"), Title("Report Expressions"), Description("The list of Report Expressions for the Report Field."), DisplayName("Expressions"), Category("Report Field")> Public Property Expressions() As ReportExpressionBaseItems
         Get
            Return m_Expressions
         End Get
         Set(ByVal value As ReportExpressionBaseItems)
            m_Expressions = value
            NotifyPropertyChanged("Expressions")
         End Set
      End Property
      ''' <summary>
      ''' Returns or Sets the List of SubFields for the Report Field.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns ReportBaseFields. Report Subfields.</returns>
      ''' <remarks></remarks>
      <ItemName("ReportField"), Title("Report Fields"), Description("The list of Report Fields for the Report Field."), DisplayName("Fields"), Category("Report Field")> Public Property Fields() As ReportBaseFields
         Get
            Return m_Fields
         End Get
         Set(ByVal value As ReportBaseFields)
            m_Fields = value
            NotifyPropertyChanged("Fields")
         End Set
      End Property
      ''' <summary>
      ''' Outputs the Value of the Report Field.
      ''' </summary>
      ''' <returns>Returns String. Field Output.</returns>
      ''' <remarks></remarks>
      Public Function ToOutput() As String
         Return Nothing
      End Function
      Public Overrides Sub SetReport(ByVal Owner As Report)
         MyBase.SetReport(Owner)
         Dim itm As ReportBaseField
         ' Fields may be Nothing, since neither constructor creates the collection; the loop is
         ' then skipped. The base call comes first, then each
         ' subfield, which recurses into its own subfields.
         If m_Fields IsNot Nothing Then
            For Each itm In m_Fields.Values
               itm.SetReport(Owner)
            Next
         End If
      End Sub
      Public Overrides Sub SetParent(ByVal Parent As ReportBase)
         MyBase.SetParent(Parent)
         ' Subfields get this field as parent, not e, and the report as it stands after the base
         ' call, so that call must stay first.
         If Me.Fields IsNot Nothing Then
            For Each ob In Me.Fields
               ob.SetItem(m_Report, Me)
            Next
         End If
      End Sub
      Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
         MyBase.SetItem(Owner, Parent)
         If Me.Fields IsNot Nothing Then
            For Each ob In Me.Fields
               ob.SetItem(m_Report, Me)
            Next
         End If
      End Sub
      Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
         MyBase.SetItem(Owner, Parent, contextItem)
         If Me.Fields IsNot Nothing Then
            For Each ob In Me.Fields
               ' The source s is not passed on; subfields always receive Nothing.
               ob.SetItem(m_Report, Me, Nothing)
            Next
         End If
      End Sub
   End Class
   ''' <summary>
   ''' Drop-down style, but the base EditValue returns the value unchanged.
   ''' </summary>
   Public Class ReportFieldContextEditor
      Inherits UITypeEditor
      Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
         Return UITypeEditorEditStyle.DropDown
      End Function
      Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
         Return MyBase.EditValue(context, provider, value)
      End Function
   End Class
End Namespace
