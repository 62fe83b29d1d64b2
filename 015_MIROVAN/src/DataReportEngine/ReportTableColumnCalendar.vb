#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports Statements "

Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Imports MIROVAN.Common
Imports Saxon.Api

#End Region

Namespace DataReportEngine

#Region " ReportTableColumnCalendar Class "

  ''' <summary>
  ''' Report Table Column Calendar Class
  ''' </summary>
  <Serializable()> _
  Public Class ReportTableColumnCalendar
    Inherits ReportCalendaring

#Region " Variables "

    ' variables
    Private mColumnName As String
    ''' <summary>
    ''' TableName and ColumnName are hidden from the property grid but still serialized, so they can
    ''' only be set from code or from the saved XML.
    ''' </summary>
    Private mTableName As String
    ''' <summary>
    ''' RowIndex, DataRow and FieldContent hold per-build state. Their properties are XmlIgnore and
    ''' not browsable, so after deserialization they hold 0 and Nothing until the engine assigns
    ''' them.
    ''' </summary>
    Private mRowIndex As Integer
    Private mDataRow As System.Data.DataRow
    Private mFieldContent As String
    Private mPosition As OutputPositions
    ''' <summary>
    ''' QueryContext and RuleContext are enums. When a value is never assigned, it takes the enum's
    ''' zero value, not Nothing.
    ''' </summary>
    Private mQueryContext As ReportDataTabling.ReportDataTableContexts
    Private mQueryContainer As String
    Private mRuleContext As ReportDataTabling.ReportDataTableContexts
    Private mRuleContainer As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Creates a new instance of the Report Table Column Calendar Object Class.
    ''' </summary>
    Public Sub New()

      ' initialize the base class
      MyBase.New()

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' The name of the Column for the Report Table Column Calendar.
    ''' </summary>
    <Browsable(False)> _
    Public Property ColumnName As String
      Get
        Return Me.mColumnName
      End Get
      Set(ByVal value As String)
        Me.mColumnName = value
      End Set
    End Property

    ''' <summary>
    ''' The name of the Table for the Report Table Column Calendar.
    ''' </summary>
    <Browsable(False)> _
    Public Property TableName As String
      Get
        Return Me.mTableName
      End Get
      Set(ByVal value As String)
        Me.mTableName = value
      End Set
    End Property

    ''' <summary>
    ''' The Row Index of the Report Table Column Calendar.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Protected Friend Property RowIndex() As Integer
      Get
        Return Me.mRowIndex
      End Get
      Set(ByVal value As Integer)
        Me.mRowIndex = value
      End Set
    End Property

    ''' <summary>
    ''' The Data Row for the Report Table Column Calendar.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Protected Friend Property DataRow As System.Data.DataRow
      Get
        Return Me.mDataRow
      End Get
      Set(ByVal value As System.Data.DataRow)
        Me.mDataRow = value
      End Set
    End Property

    ''' <summary>
    ''' The Field Content for the Report Table Column Calendar.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Protected Friend Property FieldContent() As String
      Get
        Return Me.mFieldContent
      End Get
      Set(ByVal value As String)
        Me.mFieldContent = value
      End Set
    End Property

#Region " Position "

    ''' <summary>
    ''' The Position of the Report Table Column Calendar.
    ''' </summary>
    <Category("Report Output")> _
    <Description("The Position of the Report Table Column Calendar.")> _
    <DisplayName("Calendar Position")> _
    Public Overloads Property Position As OutputPositions
      Get
        ' This property is declared Overloads and stores its value in its own field. A caller
        ' holding a base-typed reference does not read the value set here.
        Return Me.mPosition
      End Get
      Set(ByVal value As OutputPositions)
        Me.mPosition = value
      End Set
    End Property

#End Region

#Region " Query Context "

    ''' <summary>
    ''' The Context of the Query for the Report Table Column Calendar.
    ''' </summary>
    <Category("Report Calendar")> _
    <Description("The Context of the Query for the Report Table Column Calendar.")> _
    <DisplayName("Query Context")> _
    Public Property QueryContext As ReportDataTabling.ReportDataTableContexts
      Get
        Return Me.mQueryContext
      End Get
      Set(ByVal value As ReportDataTabling.ReportDataTableContexts)
        Me.mQueryContext = value
      End Set
    End Property

#End Region

#Region " Query Container "

    ''' <summary>
    ''' The Name of the Query Container Context of the Report Table Column Calendar for a Query.
    ''' </summary>
    <Category("Report Calendar")> _
    <Description("The Name of the Query Container Context of the Report Table Column Calendar for a Query.")> _
    <DisplayName("Query Container")> _
    <Editor(GetType(ReportDataColumnQueryContextEditor), GetType(UITypeEditor))> _
    Public Property QueryContainer As String
      Get
        Return Me.mQueryContainer
      End Get
      Set(ByVal value As String)
        Me.mQueryContainer = value
      End Set
    End Property

#End Region

#Region " Rule Context "

    ''' <summary>
    ''' The Context of the Rule for the Report Table Column Calendar.
    ''' </summary>
    <Category("Report Condition")> _
    <Description("The Context of the Rule for the Report Table Column Calendar.")> _
    <DisplayName("Rule Context")> _
    Public Property RuleContext As ReportDataTabling.ReportDataTableContexts
      Get
        Return Me.mRuleContext
      End Get
      Set(ByVal value As ReportDataTabling.ReportDataTableContexts)
        Me.mRuleContext = value
      End Set
    End Property

#End Region

#Region " Rule Container "

    ''' <summary>
    ''' The Name of the Rule Container Context of the Report Table Column Calendar for a Query.
    ''' </summary>
    <Category("Report Condition")> _
    <Description("The Name of the Rule Container Context of the Report Table Column Calendar for a Query.")> _
    <DisplayName("Rule Container")> _
    <Editor(GetType(ReportDataColumnRuleContextEditor), GetType(UITypeEditor))> _
    Public Property RuleContainer As String
      Get
        Return Me.mRuleContainer
      End Get
      Set(ByVal value As String)
        Me.mRuleContainer = value
      End Set
    End Property

#End Region

#End Region

#Region " Functions "

    ''' <summary>
    ''' Gets the Report Table Column Calendar Rule Context.
    ''' </summary>
    ''' <returns>Saxon XdmNode</returns>
    Public Function GetRuleContext() As XdmNode

      Using o As New DebugStack(System.Reflection.MethodInfo.GetCurrentMethod)

        ' define the return value
        Dim v As XdmNode = Nothing

        ' return value
        Return v

      End Using

    End Function

#Region " Query "

    ''' <summary>
    ''' Gets the Report Table Column Calendar Query Context.
    ''' </summary>
    ''' <returns>Saxon XdmNode</returns>
    Public Function GetQueryContext() As XdmNode

      Using o As New DebugStack(System.Reflection.MethodInfo.GetCurrentMethod)

        ' define the return value
        Dim v As XdmNode = Nothing

        ' return value
        Return v

      End Using

    End Function

#End Region

#Region " RuleToBoolean "

    ''' <summary>
    ''' Validates the Display Rule Against the RuleContext and Returns a Boolean Result.
    ''' </summary>
    ''' <returns>Boolean Value where True displays the Section and False does not.</returns>
    Public Overrides Function RuleToBoolean() As Boolean

      ' The DebugStack is disposed on every exit, including the early Return and the rethrown
      ' exception.
      Using o As New DebugStack(System.Reflection.MethodInfo.GetCurrentMethod)

        ' set the return value
        Dim v As Boolean

        ' return the display state if no rule
        If String.IsNullOrEmpty(Me.mRuleContainer) Then Return Not Me.Hidden

        ' create a boolean
        v = False

        ' trap processing errors from the rule
        Try

          ' evaluate the rule
          v = MyBase.RuleToBoolean()

          ' manage exceptions
        Catch e As System.Exception

          ' set the message
          Dim message As New System.Text.StringBuilder
          ' A failure in the base rule becomes a plain System.Exception carrying this header line
          ' and the original message. The original exception is not attached as the inner
          ' exception.
          message.AppendLine("Report Table Column Calendar Rule Filter Definition is Not Valid:")
          message.AppendFormat("{0}", e.Message)

          ' set the exception to the engine
          Throw New System.Exception(message.ToString)

        End Try

        ' return value
        Return v

      End Using

    End Function

#End Region

#End Region

  End Class

#End Region

End Namespace
