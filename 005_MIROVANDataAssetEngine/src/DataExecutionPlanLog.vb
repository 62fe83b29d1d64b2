' Defines the records kept about plan runs: one log row per execution, snapshot rows tied to a log
' row and its plan, and an expression type with its property-grid converter and editor. The log
' and snapshot classes build SQL text from the table name and a plan or log ID, run it through
' DBExecute and return that call's success, leaving the selected rows in the instance's data
' source. Field-to-row mapping is left to the base classes. Attributes decide how a property grid
' shows each member, and every type validates its license in its shared constructor before first
' use.
Imports System.ComponentModel

Imports MIROVAN.DataEngine.Core

Imports MIROVAN.UtilityLibrary

''' <summary>
''' One execution of a plan, recorded with where, by whom and when it ran; the ReadOnly attributes
''' lock fields only in the property grid, so code still sets them through the setters.
''' </summary>
<Serializable(), LicenseProvider(GetType(EngineLicenseProvider))>
Public Class DataExecutionPlanLog
    Inherits EngineDataClassBase
    Sub New()

        MyBase.New()

    End Sub
    ''' <summary>
    ''' Runs once, before the first instance or shared member is used; LicenseManager.Validate
    ''' throws a LicenseException when EngineLicenseProvider grants no license, which leaves the
    ''' type unusable.
    ''' </summary>
    Shared Sub New()

        LicenseManager.Validate(GetType(DataExecutionPlanLog))

    End Sub
    ''' <summary>
    ''' Integer key of the plan this run belongs to; DeleteByDataExecutionPlan falls back to it when
    ''' it is given no ID.
    ''' </summary>
    Private mDataExecutionPlanID As Integer
    <Category("Log"), Description("The ID of the Data Execution Plan."), DisplayName("Data Execution Plan ID")>
    <[ReadOnly](True)>
    Public Property DataExecutionPlanID As Integer
        Get
            Return mDataExecutionPlanID
        End Get
        Set(value As Integer)
            mDataExecutionPlanID = value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the property grid; its column is the one SelectByDataFolder filters on.
    ''' </summary>
    <Browsable(False)>
    Public Property DataFolderGUID As String

    Private mPlanName As String
    <Category("Log"), Description("The Name of the Data Execution Plan."), DisplayName("Plan Name"), [ReadOnly](True)>
    Public Property PlanName As String
        Get
            Return mPlanName
        End Get
        Set(value As String)
            mPlanName = value
        End Set
    End Property
    Private mLocalComputer As String
    <Category("Log"), Description("The Name of the Local Computer the Data Execution Plan was Executed On."), DisplayName("Local Computer"), [ReadOnly](True)>
    Public Property LocalComputer As String
        Get
            Return mLocalComputer
        End Get
        Set(value As String)
            mLocalComputer = value
        End Set
    End Property
    Private mLocalIPAddress As String
    <Category("Log"), Description("The IP Address of the Local Computer that the Data Execution Plan was Executed On."), DisplayName("Local IP Address"), [ReadOnly](True)>
    Public Property LocalIPAddress As String
        Get
            Return mLocalIPAddress
        End Get
        Set(value As String)
            mLocalIPAddress = value
        End Set
    End Property
    ''' <summary>
    ''' Overloads hides the base class's Details member by name and signature, so code holding this
    ''' type sees this auto-property, while a base-typed reference reaches the base member.
    ''' </summary>
    <Category("Log"), Description("The Log Details of the Data Execution Plan."), DisplayName("Details"), [ReadOnly](True)>
    Public Overloads Property Details As String

    Private mMessage As String
    <Category("Log"), Description("The Log Message of the Data Execution Plan."), DisplayName("Message"), [ReadOnly](True)>
    Public Property Message As String
        Get
            Return mMessage
        End Get
        Set(value As String)
            mMessage = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the command log's level enumeration, so plan and command entries share one set of
    ''' levels.
    ''' </summary>
    Private mLevel As DataCommandLog.LogLevels
    <Category("Log"), Description("The Level of the Log indicating Information, Warning or Error."), DisplayName("Level"), [ReadOnly](True)>
    Public Property LogLevel As DataCommandLog.LogLevels
        Get
            Return mLevel
        End Get
        Set(value As DataCommandLog.LogLevels)
            mLevel = value
        End Set
    End Property
    ''' <summary>
    ''' The only grid-visible log field left editable, edited through a multi-line text box.
    ''' </summary>
    <Category("Log"), Description("The Log Notes of the Data Execution Plan."), DisplayName("Notes"), Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Notes As String

    <Category("Log"), Description("The User Name of the Executor of the Data Execution Plan."), DisplayName("Executed By"), [ReadOnly](True)>
    Public Property ExecutedBy As String

    Private mExecutionStart As Date
    <Category("Execution"), Description("The Execution Start Time and Date Stamp of the Log Entry."), DisplayName("Start Time"), [ReadOnly](True)>
    Public Property ExecutionStart As Date
        Get
            Return mExecutionStart
        End Get
        Set(value As Date)
            mExecutionStart = value
        End Set
    End Property
    Private mExecutionFinish As Date
    <Category("Execution"), Description("The Execution Finish Time and Date Stamp of the Log Entry."), DisplayName("Finish Time"), [ReadOnly](True)>
    Public Property ExecutionFinish As Date
        Get
            Return mExecutionFinish
        End Get
        Set(value As Date)
            mExecutionFinish = value
        End Set
    End Property
    ''' <summary>
    ''' Raw elapsed time in milliseconds, hidden from the grid; ExecutionElapsed shows it as a
    ''' TimeSpan.
    ''' </summary>
    <Browsable(False)>
    Public Property ExecutionTime As Long
    ''' <summary>
    ''' Derived on each read, not stored: an ExecutionTime of 90500 gives 00:01:30.5000000, and the
    ''' expandable converter lets the grid open its parts such as Minutes and Seconds.
    ''' </summary>
    <Category("Execution"), Description("The Elapsed Execution Time of the Log Entry."), DisplayName("Elapsed Time"), [ReadOnly](True)>
    <TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))>
    Public ReadOnly Property ExecutionElapsed As TimeSpan
        Get
            Return TimeSpan.FromMilliseconds(ExecutionTime)
        End Get
    End Property
    ''' <summary>
    ''' Row mapping of the log fields is left to the base call; the With block adds no columns of
    ''' its own.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()
        MyBase.GetRowDataItems()

        With Me.DataSourceRow.Row

        End With

    End Sub
    Protected Overrides Sub SetRowDataItems()
        MyBase.SetRowDataItems()

        With Me.DataSourceRow.Row

        End With

    End Sub

    ''' <summary>
    ''' Fills the data source with the log rows of one plan, ordered by ExecutionStart, descending
    ''' unless told otherwise; the Integer ID is concatenated as a number, so that part of the text
    ''' carries only digits and a sign.
    ''' </summary>
    Public Function SelectByDataExecutionPlan(ByVal DataExecutionPlanID As Integer, Optional ByVal SortOrder As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Descending) As Boolean

        Dim Err As Boolean = False

        Dim sqlSQL As String = "SELECT * FROM " & Me.SQLQuote(Me.TableName) & " WHERE " & Me.SQLQuote("DataExecutionPlanID") & "=" & DataExecutionPlanID & " ORDER BY " & Me.SQLQuote("ExecutionStart") & SQLSortOrder(SortOrder)

        Err = Not (Me.DBExecute(sqlSQL))

        Return Not Err

    End Function
    Public Function SelectByDataFolder(ByVal DataFolderGUID As String, Optional ByVal SortOrder As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Descending) As Boolean

        Dim Err As Boolean = False

        Dim FolderGUID As System.Guid

        ' A string that does not parse as a GUID, including Nothing or an empty string, returns
        ' False without touching the database.
        If Not System.Guid.TryParse(DataFolderGUID, FolderGUID) Then

            Return False

        End If

        ' The caller's string, not the parsed Guid, is placed inside the quoted literal, with each
        ' single quote doubled.
        Dim sqlSQL As String = "SELECT * FROM " & Me.SQLQuote(Me.TableName) & " WHERE " & Me.SQLQuote("DataFolderGUID") & "='" & DataFolderGUID.Replace("'", "''") & "' ORDER BY " & Me.SQLQuote("ExecutionStart") & SQLSortOrder(SortOrder)

        Err = Not (Me.DBExecute(sqlSQL))

        Return Not Err

    End Function
    ''' <summary>
    ''' Deletes the log rows of a plan and reports the count through RowsAffected. An omitted ID
    ''' arrives as 0, and 0 makes the IIf pick this instance's DataExecutionPlanID: with that
    ''' property at 7, DeleteByDataExecutionPlan() deletes WHERE DataExecutionPlanID=7, while
    ''' DeleteByDataExecutionPlan(3) deletes plan 3's rows. An explicit 0 therefore also targets the
    ''' instance's plan.
    ''' </summary>
    Public Function DeleteByDataExecutionPlan(Optional ByVal DataExecutionPlanID As Integer = Nothing, Optional ByRef RowsAffected As Integer = Nothing) As Boolean

        Dim Err As Boolean = False

        Dim sqlSQL As String = "DELETE FROM " & Me.SQLQuote(Me.TableName) & " WHERE " & Me.SQLQuote("DataExecutionPlanID") & "=" & IIf(DataExecutionPlanID <> Nothing, CInt(DataExecutionPlanID), CInt(Me.DataExecutionPlanID))

        Err = Not (Me.DBExecute(sqlSQL, RowsAffected))

        Return Not Err

    End Function

End Class
''' <summary>
''' A snapshot row tied to one log entry and its plan; each select and delete method keys on one of
''' those two IDs.
''' </summary>
<Serializable(), LicenseProvider(GetType(EngineLicenseProvider))>
Public Class DataExecutionPlanSnapshot
    Inherits DataSnapshot
    Sub New()
        MyBase.New()

    End Sub
    Shared Sub New()

        LicenseManager.Validate(GetType(DataExecutionPlanSnapshot))

    End Sub

    ''' <summary>
    ''' Key of the log entry the snapshot was taken for; LoadSnapshot and DeleteSnapshot filter on
    ''' it.
    ''' </summary>
    Private mDataExecutionPlanLogID As Integer
    <[ReadOnly](True)>
    Public Property DataExecutionPlanLogID As Integer
        Get
            Return mDataExecutionPlanLogID
        End Get
        Set(value As Integer)
            mDataExecutionPlanLogID = value
        End Set
    End Property
    Private mDataExecutionPlanID As Integer
    <[ReadOnly](True)>
    Public Property DataExecutionPlanID As Integer
        Get
            Return mDataExecutionPlanID
        End Get
        Set(value As Integer)
            mDataExecutionPlanID = value
        End Set
    End Property

    Protected Overrides Sub GetRowDataItems()
        MyBase.GetRowDataItems()

        With Me.DataSourceRow.Row

        End With

    End Sub
    Protected Overrides Sub SetRowDataItems()
        MyBase.SetRowDataItems()

        With Me.DataSourceRow.Row

        End With

    End Sub

    ''' <summary>
    ''' Fills the data source with the snapshots of a plan, ordered by SnapshotTimeStamp, descending
    ''' by default; the result mirrors DBExecute's success.
    ''' </summary>
    Public Function SelectSnapshots(ByVal DataExecutionPlanID As Integer, _
                                    Optional ByVal SortOrder As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Descending) As Boolean
        Dim Err As Boolean = True

        Dim sqlSQL As String = "SELECT * FROM " & Me.SQLQuote(Me.TableName) & _
                               " WHERE " & Me.SQLQuote("DataExecutionPlanID") & "=" & DataExecutionPlanID & _
                               " ORDER BY " & Me.SQLQuote("SnapshotTimeStamp") & SQLSortOrder(SortOrder)

        Err = Not (Me.DBExecute(sqlSQL))

        Return Not Err

    End Function
    ''' <summary>
    ''' Selects the snapshot rows of one log entry; success comes from DBExecute, with no check here
    ''' on how many rows came back.
    ''' </summary>
    Public Function LoadSnapshot(ByVal DataExecutionPlanLogID As Integer) As Boolean
        Dim Err As Boolean = True

        Dim sqlSQL As String = "SELECT * FROM " & Me.SQLQuote(Me.TableName) & _
                               " WHERE " & Me.SQLQuote("DataExecutionPlanLogID") & "=" & DataExecutionPlanLogID

        Err = Not (Me.DBExecute(sqlSQL))

        Return Not Err

    End Function
    ''' <summary>
    ''' Removes the snapshot rows of one log entry, while DeleteSnapshots below removes those of a
    ''' whole plan; both pass RowsAffected ByRef to DBExecute so the caller gets the count back.
    ''' </summary>
    Public Function DeleteSnapshot(ByVal DataExecutionPlanLogID As Integer, Optional ByRef RowsAffected As Integer = Nothing) As Boolean
        Dim Err As Boolean = True

        Dim sqlSQL As String = "DELETE FROM " & Me.SQLQuote(Me.TableName) & _
                               " WHERE " & Me.SQLQuote("DataExecutionPlanLogID") & "=" & DataExecutionPlanLogID

        Err = Not (Me.DBExecute(sqlSQL, RowsAffected))

        Return Not Err

    End Function
    Public Function DeleteSnapshots(ByVal DataExecutionPlanID As Integer, Optional ByRef RowsAffected As Integer = Nothing) As Boolean
        Dim Err As Boolean = True

        Dim sqlSQL As String = "DELETE FROM " & Me.SQLQuote(Me.TableName) & _
                               " WHERE " & Me.SQLQuote("DataExecutionPlanID") & "=" & DataExecutionPlanID

        Err = Not (Me.DBExecute(sqlSQL, RowsAffected))

        Return Not Err

    End Function


End Class

<Serializable(), LicenseProvider(GetType(EngineLicenseProvider)), _
 Editor(GetType(DataExpressionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(DataExpressionPropertiesConverter)), _
 System.Xml.Serialization.XmlType("DataExpression"), _
 System.Xml.Serialization.XmlRoot("DataExpression")>
Public Class DataExpression
    Inherits MIROVAN.UtilityLibrary.EngineClassBase
    Sub New()

        MyBase.New()

    End Sub
    Shared Sub New()

        LicenseManager.Validate(GetType(DataExpression))

    End Sub

    ''' <summary>
    ''' New expressions start enabled.
    ''' </summary>
    Private mEnabled As Boolean = True
    <Category("Data Expression"), Description("Enables or Disables the Data Expression."), DisplayName("Enabled")>
    Public Property Enabled As Boolean
        Get
            Return mEnabled
        End Get
        Set(value As Boolean)
            mEnabled = value
        End Set
    End Property
    Private mContent As String
    <Category("Data Expression"), Description("The Content of the Data Expression."), DisplayName("Content"), Editor(GetType(DataExpressionEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Content As String
        Get
            Return mContent
        End Get
        Set(value As String)
            mContent = value
        End Set
    End Property
    ''' <summary>
    ''' The property grid and any string conversion show the expression's GUID, not its Content.
    ''' </summary>
    Public Overrides Function ToString() As String

        Return Me.GUID.ToString()

    End Function

    Public Function Evaluate(ByVal Expression As String) As String

    End Function

End Class
''' <summary>
''' Each override returns the ExpandableObjectConverter result, so conversion behaves as in the base
''' class and the grid shows the expression's properties as expandable children.
''' </summary>
<LicenseProvider(GetType(EngineLicenseProvider))>
Public Class DataExpressionPropertiesConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    Shared Sub New()

        LicenseManager.Validate(GetType(DataExpressionPropertiesConverter))

    End Sub

#Region "Methods"
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        Return MyBase.CanConvertFrom(context, sourceType)

    End Function
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

        Return MyBase.CanConvertTo(context, destinationType)

    End Function
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function
#End Region

End Class
''' <summary>
''' Registered as the editor of both the DataExpression type and its Content property.
''' </summary>
<LicenseProvider(GetType(EngineLicenseProvider))>
Public Class DataExpressionEditor
    Inherits System.Drawing.Design.UITypeEditor

    Shared Sub New()

        LicenseManager.Validate(GetType(DataExpressionEditor))

    End Sub

#Region "Methods"
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function
    ''' <summary>
    ''' Hands the value to UITypeEditor.EditValue, which returns it unchanged.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        Return MyBase.EditValue(context, provider, value)

    End Function

#End Region

End Class
