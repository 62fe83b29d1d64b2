' Stores where a field expression's output lands relative to the field's value, and exposes it as
' a designer-editable Position property that reports each change.
Imports System.ComponentModel
Imports MIROVAN.Common
Imports System.Drawing.Design
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.ServiceModel
Namespace DataReportEngine
   <Serializable()> <TypeConverter(GetType(ReportExpressionBasePropertiesConverter))> <XmlRoot("ReportBaseFieldExpression"), XmlType("ReportBaseFieldExpression")> Public Class ReportBaseFieldExpression
      Inherits ReportExpressionBase
      ''' <summary>
      ''' A flags value: Replace is 0, Left 1 and Right 2, so Left Or Right gives 3; Replace can
      ''' only be tested by comparing the whole value with 0, never with And.
      ''' </summary>
      Dim m_Position As ReportBaseExpression.ExpressionOutputs
      ''' <summary>
      ''' Returns or Sets the Position of the Report Expression Output.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns ExpressionOutputs. Expression Position.</returns>
      ''' <remarks></remarks>
      <Description("The Position of the Report Expression in the Output."), DisplayName("Position"), RefreshProperties(RefreshProperties.All), [Category]("Report Expression"), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Position() As ExpressionOutputs
         Get
            Return m_Position
         End Get
         Set(ByVal value As ExpressionOutputs)
            m_Position = value
            ' Passes the property's own name so change listeners can match it.
            NotifyPropertyChanged("Position")
         End Set
      End Property
   End Class
End Namespace
