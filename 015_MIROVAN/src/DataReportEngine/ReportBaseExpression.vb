Imports System.ComponentModel
Imports MIROVAN.Common
Imports System.Drawing.Design
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.ServiceModel
Namespace DataReportEngine
   ''' <summary>
   ''' Expression item holding content text, scope and error handling. Only Content and ErrorMessage
   ''' raise NotifyPropertyChanged. Scope raises nothing, and ErrorOption goes through Notify
   ''' instead.
   ''' </summary>
   <Serializable()> <XmlType("ReportBaseExpression"), XmlRoot("ReportBaseExpression")> Public Class ReportBaseExpression
      Inherits ReportItemBase
      ''' <summary>
      ''' The Error Option to Display Errors instead of the Content.
      ''' </summary>
      ''' <remarks></remarks>
      Dim m_ErrorOption As ErrorOptions
      ''' <summary>
      ''' Indicates if the Expression has Errors.
      ''' </summary>
      ''' <remarks></remarks>
      Protected m_HasErrors As Boolean
      <NonSerialized()> Private m_Site As ISite
      ''' <summary>
      ''' The designer site the expression is edited in, while a designer hosts it.
      ''' </summary>
      <Browsable(False), XmlIgnore()> Public Property Site() As ISite
         Get
            Return m_Site
         End Get
         Set(ByVal value As ISite)
            m_Site = value
         End Set
      End Property
      ''' <summary>
      ''' Tells the designer that hosts the expression (through its site) that the expression changed.
      ''' </summary>
      Protected Sub Notify()
         Dim changes As System.ComponentModel.Design.IComponentChangeService = TryCast(m_Site.GetService(GetType(System.ComponentModel.Design.IComponentChangeService)), System.ComponentModel.Design.IComponentChangeService)
         If changes IsNot Nothing Then changes.OnComponentChanged(Me, Nothing, Nothing, Nothing)
      End Sub
      ''' <summary>
      ''' Specifies if the Expression is Global or Private
      ''' </summary>
      ''' <remarks></remarks>
      Dim m_Scope As Scopes
      ''' <summary>
      ''' The Content of the Report Expression.
      ''' </summary>
      ''' <remarks></remarks>
      Dim m_Content As String
      ''' <summary>
      ''' The Error Message of the Report Expression.
      ''' </summary>
      ''' <remarks></remarks>
      Dim m_ErrorMessage As String
      ''' <summary>
      ''' Returns or Sets a Value to determine if the Report Expression has Errors.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns Boolean. True if Report Expression has Errors, and False if Not.</returns>
      ''' <remarks></remarks>
      <Browsable(False)> <XmlIgnore()> Public ReadOnly Property HasErrors() As Boolean
         Get
            ' Only this class or a derived one can set m_HasErrors. XmlIgnore keeps it out of XML,
            ' so an expression loaded from XML starts with False.
            Return m_HasErrors
         End Get
      End Property
      ''' <summary>
      ''' Global is 0, so an expression whose scope was never set is Global.
      ''' </summary>
      Public Enum Scopes
         ''' <summary>
         ''' Global Scope
         ''' </summary>
         ''' <remarks></remarks>
         [Global] = 0
         ''' <summary>
         ''' Private Scope
         ''' </summary>
         ''' <remarks></remarks>
         [Private] = 1
      End Enum
      <Description("The Expression Scope Type as either Global or Private."), DisplayName("Scope")> _
      <Category("Report Expression")> _
      Public Property Scope() As Scopes
         Set(value As Scopes)
            ' No change notification is raised here, unlike Content and ErrorMessage.
            m_Scope = value
         End Set
         Get
            Return m_Scope
         End Get
      End Property
      ''' <summary>
      ''' Returns or Sets the Expression for the Report Expression.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns String. Expression Text.</returns>
      ''' <remarks></remarks>
      <Description("The Content of the Report Expression."), Category("Report Expression"), Editor(GetType(ReportExpressionContentEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Content")> Public Property Content() As String
         Get
            Return m_Content
         End Get
         Set(ByVal value As String)
            m_Content = value
            NotifyPropertyChanged("Content")
         End Set
      End Property
      ''' <summary>
      ''' Specifies the Position of the Report Expression Output.
      ''' </summary>
      ''' <remarks></remarks>
      <Flags()> Public Enum ExpressionOutputs
         ''' <summary>
         ''' Replaces the Fields Value.
         ''' </summary>
         ''' <remarks></remarks>
         Replace = 0
         ''' <summary>
         ''' Outputs the Value to the Left of the Value.
         ''' </summary>
         ''' <remarks></remarks>
         Left = 1
         ''' <summary>
         ''' Outputs the Value to the Right of the Value.
         ''' </summary>
         ''' <remarks></remarks>
         Right = 2
      End Enum
      ''' <summary>
      ''' Returns or Sets the Error Options for the Report Expression.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns ErrorOptions. Error Option.</returns>
      ''' <remarks></remarks>
      <DisplayName("Error Option"), Category("Report Error"), Description("The Error Option for the Report Expression. Report Expressions can be hidden if the Expression has Errors.")> Public Property ErrorOption() As ErrorOptions
         Get
            Return m_ErrorOption
         End Get
         Set(ByVal value As ErrorOptions)
            m_ErrorOption = value
            ' Notify runs only while the expression is sited. Unsited, the new value is stored
            ' without any notification.
            If Not Me.Site Is Nothing Then
               Me.Notify()
            End If
         End Set
      End Property
      ''' <summary>
      ''' Returns or Sets the Report Error Message for the Report Expression Error Option.
      ''' </summary>
      ''' <value></value>
      ''' <returns>Returns String. Error Message.</returns>
      ''' <remarks></remarks>
      <DisplayName("Error Message"), Editor(GetType(ContentEditor), GetType(System.Drawing.Design.UITypeEditor)), Category("Report Error"), Description("The Report Error Message for the Report Expression Error Output Option.")> Public Property ErrorMessage() As String
         Get
            Return m_ErrorMessage
         End Get
         Set(ByVal value As String)
            m_ErrorMessage = value
            NotifyPropertyChanged("ErrorMessage")
         End Set
      End Property
      Public Function Evaluate(ByVal e As String) As String
         Return Nothing
      End Function
      Public Overrides Function ToString() As String
         ' Returns Content as it is, so this gives Nothing while Content is unset.
         Return Content
      End Function
   End Class
   Public Class ReportBaseExpressionPropertiesConverter
      Inherits ExpandableObjectConverter
      ''' <summary>
      ''' Accepts only the source types the base class accepts; no ConvertFrom override exists, so the base
      ''' class decides what actually converts.
      ''' </summary>
      Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
         Return MyBase.CanConvertFrom(context, sourceType)
      End Function
      ''' <summary>
      ''' Reports every target type as supported; ConvertTo below leaves the result to the base
      ''' class.
      ''' </summary>
      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
         Return True
      End Function
      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
         Return MyBase.ConvertTo(context, culture, value, destinationType)
      End Function
   End Class
End Namespace
