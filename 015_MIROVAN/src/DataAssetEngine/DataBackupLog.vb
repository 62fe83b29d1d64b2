' Models one logged run of a data backup plan as a serializable record whose properties mirror an
' 18-column data row. GetRowDataItems copies columns 0 through 17 by position from the row exposed
' through DataRow into the properties. SetRowDataItems pushes the same properties back to those
' column positions, so the two methods must keep one index-to-property mapping. The shared Value
' helper turns Nothing or DBNull into a per-column fallback on both paths. Component-model
' attributes group the properties into Log and Time categories for a property grid, where every
' property but Notes and the hidden DataFolderGUID is shown read-only, and ExecutionElapsed is
' derived from the two stored times rather than held.
Imports System.ComponentModel
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine

    ''' <summary>
    ''' ExecutionElapsed has no backing field, so a serialized instance carries only the two times
    ''' it is computed from, and the span is recomputed on each read.
    ''' </summary>
    <Serializable()>
    Public Class DataBackupLog : Inherits EngineDataClassBase


#Region "   Data Backup Log "

        ''' <summary>
        ''' ReadOnly(True) only stops editing in a property grid; code can still assign through the
        ''' setter, which is how GetRowDataItems fills every property from the row.
        ''' </summary>
        <[ReadOnly](True)>
        <Description("The ID of the Data Backup Plan.")>
        <Category("Log")>
        <DisplayName("Data Backup ID")>
        Public Property DataBackupID() As Integer
#Region "   Getter / Setter "
            Get
                Return mintDataBackupID
            End Get
            Set(ByVal Value As Integer)
                mintDataBackupID = Value
            End Set
#End Region
        End Property
        Private mintDataBackupID As Integer

        ''' <summary>
        ''' Browsable(False) hides this from the property grid entirely, yet it is still loaded from
        ''' column 1 and written back to it like the visible properties.
        ''' </summary>
        <Browsable(False)>
        Public Property DataFolderGUID() As String
#Region "   Getter / Setter "
            Get
                Return mstrDataFolderGUID
            End Get
            Set(ByVal Value As String)
                mstrDataFolderGUID = Value
            End Set
#End Region
        End Property
        Private mstrDataFolderGUID As String


        <[ReadOnly](True)>
        <Description("The Name of the Data Backup Plan.")>
        <Category("Log")>
        <DisplayName("Plan Name")>
        Public Property PlanName() As String
#Region "   Getter / Setter "
            Get
                Return mstrPlanName
            End Get
            Set(ByVal Value As String)
                mstrPlanName = Value
            End Set
#End Region
        End Property
        Private mstrPlanName As String

        <[ReadOnly](True)>
        <Description("The Location of the Data Backup.")>
        <Category("Log")>
        <DisplayName("Location")>
        Public Property Location() As String
#Region "   Getter / Setter "
            Get
                Return mstrLocation
            End Get
            Set(ByVal Value As String)
                mstrLocation = Value
            End Set
#End Region
        End Property
        Private mstrLocation As String


        ''' <summary>
        ''' Filled from column 4, which is converted to Int16 before the enum takes it; no range
        ''' check is made, so a number with no matching DataSourceTypes member is kept as is.
        ''' </summary>
        <[ReadOnly](True)>
        <DisplayName("Data Source Type")>
        <Description("Gets or sets the Data Source Type.")>
        <Category("Log")>
        Public Property DataSourceType() As DataSourceTypes
#Region "   Getter / Setter "
            Get
                Return menmDataSourceType
            End Get
            Set(ByVal Value As DataSourceTypes)
                menmDataSourceType = Value
            End Set
#End Region
        End Property
        Private menmDataSourceType As DataSourceTypes

        <[ReadOnly](True)>
        <DisplayName("Data Source Name")>
        <Description("The Name of the Data Source of Data Command Query.")>
        <Category("Log")>
        Public Property DataSourceName() As String
#Region "   Getter / Setter "
            Get
                Return mstrObjectName
            End Get
            Set(ByVal Value As String)
                mstrObjectName = Value
            End Set
#End Region
        End Property
        ''' <summary>
        ''' Backs DataSourceName even though the field carries a different name, so search for both
        ''' when tracing this value.
        ''' </summary>
        Private mstrObjectName As String

        <[ReadOnly](True)>
        <DisplayName("Data Server Name")>
        <Description("The Name of the Data Server that the Data Command Query was Executed On.")>
        <Category("Log")>
        Public Property DataServerName() As String
#Region "   Getter / Setter "
            Get
                Return mstrServerName
            End Get
            Set(ByVal Value As String)
                mstrServerName = Value
            End Set
#End Region
        End Property
        ''' <summary>
        ''' Backs DataServerName despite the differing field name.
        ''' </summary>
        Private mstrServerName As String

        <[ReadOnly](True)>
        <DisplayName("Server IP Address")>
        <Description("The IP Address of the Data Server that the Data Command Query was Executed On.")>
        <Category("Log")>
        Public Property ServerIPAddress() As String
#Region "   Getter / Setter "
            Get
                Return mstrServerIPAddress
            End Get
            Set(ByVal Value As String)
                mstrServerIPAddress = Value
            End Set
#End Region
        End Property
        Private mstrServerIPAddress As String

        <[ReadOnly](True)>
        <DisplayName("Database Name")>
        <Description("The Name of the Database that the Data Command Query was Executed against.")>
        <Category("Log")>
        Public Property DatabaseName() As String
#Region "   Getter / Setter "
            Get
                Return mstrDatabaseName
            End Get
            Set(ByVal Value As String)
                mstrDatabaseName = Value
            End Set
#End Region
        End Property
        Private mstrDatabaseName As String

        <[ReadOnly](True)>
        <DisplayName("Local Computer")>
        <Description("The Name of the Local Computer the Data Backup Plan was Executed On.")>
        <Category("Log")>
        Public Property LocalComputer() As String
#Region "   Getter / Setter "
            Get
                Return mstrLocalComputer
            End Get
            Set(ByVal Value As String)
                mstrLocalComputer = Value
            End Set
#End Region
        End Property
        Private mstrLocalComputer As String

        <[ReadOnly](True)>
        <DisplayName("Local IP Address")>
        <Description("The IP Address of the Local Computer that the Data Backup Plan was Executed On.")>
        <Category("Log")>
        Public Property LocalIPAddress() As String
#Region "   Getter / Setter "
            Get
                Return mstrLocalIPAddress
            End Get
            Set(ByVal Value As String)
                mstrLocalIPAddress = Value
            End Set
#End Region
        End Property
        Private mstrLocalIPAddress As String

        <[ReadOnly](True)>
        <DisplayName("Details")>
        <Description("The Log Details of the Data Backup Plan.")>
        <Category("Log")>
        Public Property Details() As String
#Region "   Getter / Setter "
            Get
                Return mstrDetails
            End Get
            Set(ByVal Value As String)
                mstrDetails = Value
            End Set
#End Region
        End Property
        Private mstrDetails As String

        <[ReadOnly](True)>
        <DisplayName("Message")>
        <Description("The Log Message of the Data Backup Plan.")>
        <Category("Log")>
        Public Property Message() As String
#Region "   Getter / Setter "
            Get
                Return mstrMessage
            End Get
            Set(ByVal Value As String)
                mstrMessage = Value
            End Set
#End Region
        End Property
        Private mstrMessage As String

        ''' <summary>
        ''' Uses the LogLevels enum declared on DataCommandLog, so both log types share one level
        ''' scale; it is read from column 13 through CInt.
        ''' </summary>
        <[ReadOnly](True)>
        <DisplayName("Level")>
        <Description("The Level of the Log indicating Information, Warning or Error.")>
        <Category("Log")>
        Public Property LogLevel() As DataCommandLog.LogLevels
#Region "   Getter / Setter "
            Get
                Return menmLogLevel
            End Get
            Set(ByVal Value As DataCommandLog.LogLevels)
                menmLogLevel = Value
            End Set
#End Region
        End Property
        Private menmLogLevel As DataCommandLog.LogLevels

        ''' <summary>
        ''' Unlike the other Log properties, Notes has no ReadOnly attribute, so it is the one value
        ''' a user can edit in a property grid.
        ''' </summary>
        <DisplayName("Notes")>
        <Description("The Log Notes of the Data Backup Plan.")>
        <Category("Log")>
        Public Property Notes() As String
#Region "   Getter / Setter "
            Get
                Return mstrNotes
            End Get
            Set(ByVal Value As String)
                mstrNotes = Value
            End Set
#End Region
        End Property
        Private mstrNotes As String

        <[ReadOnly](True)>
        <DisplayName("Executed By")>
        <Description("The User Name of the Executor of the Data Backup Plan.")>
        <Category("Log")>
        Public Property ExecutedBy() As String
#Region "   Getter / Setter "
            Get
                Return mstrExecutedBy
            End Get
            Set(ByVal Value As String)
                mstrExecutedBy = Value
            End Set
#End Region
        End Property
        Private mstrExecutedBy As String

#Region "   Execution Time "

        <DisplayName("Start Time")>
        <CategoryAttribute("Time")>
        <Description("The Execution Start Time and Date Stamp of the Log Entry.")>
        <[ReadOnly](True)>
        Public Property ExecutionStart() As Date
#Region "   Getter / Setter "
            Get
                Return mdatExecutionStart
            End Get
            Set(ByVal Value As Date)
                mdatExecutionStart = Value
            End Set
#End Region
        End Property
        ''' <summary>
        ''' Holds Date.MinValue, the Date default, until a row is loaded; the same value stands for
        ''' an unset time on the write path.
        ''' </summary>
        Private mdatExecutionStart As Date

        <DisplayName("Finish Time")>
        <CategoryAttribute("Time")>
        <Description("The Execution Finish Time and Date Stamp of the Log Entry.")>
        <[ReadOnly](True)>
        Public Property ExecutionFinish() As Date
#Region "   Getter / Setter "
            Get
                Return mdatExecutionFinish
            End Get
            Set(ByVal Value As Date)
                mdatExecutionFinish = Value
            End Set
#End Region
        End Property
        Private mdatExecutionFinish As Date

        <DisplayName("Elapsed Time")>
        <CategoryAttribute("Time")>
        <Description("The Elapsed Execution Time of the Log Entry.")>
        <[ReadOnly](True)>
        Public ReadOnly Property ExecutionElapsed() As TimeSpan
            Get
                ' Computed as finish minus start on each read, e.g. start 10:00:00 and finish
                ' 10:02:30 give 00:02:30. If finish still holds Date.MinValue while start is set,
                ' the span is negative, and with neither time set it is zero.
                Return (mdatExecutionFinish - mdatExecutionStart)
            End Get
        End Property

#End Region

#End Region


#Region "#"

#Region "   Get Row Data Items "

        ''' <summary>
        ''' The data row of the log's record, the data class's current row.
        ''' </summary>
        Private ReadOnly Property DataRow As System.Data.DataRow
            Get
                ' Returns the inherited pRowData, so both row methods work on whatever row that
                ' currently refers to; it has to hold a row before either method runs, or the
                ' first ItemArray access fails on Nothing.
                Return pRowData
            End Get
        End Property

        ''' <summary>
        ''' The value itself, or the default in its place when it is Nothing or empty (DBNull).
        ''' </summary>
        Private Shared Function Value(ByVal item As Object, ByVal [default] As Object) As Object
            ' Only Nothing and DBNull are replaced, and an empty string passes through unchanged:
            ' Value(DBNull.Value, "") gives "", Value("x", "") gives "x", and Value("", "y") gives
            ' "".
            If item Is Nothing OrElse TypeOf item Is DBNull Then Return [default]
            Return item
        End Function

        Protected Overrides Sub GetRowDataItems()

            With Me

                ' Columns are read by position, not by name, so index n must mean the same
                ' property here and in SetRowDataItems; a change in the source column order shifts
                ' every value into the wrong property. A DBNull here becomes 0 and in the string
                ' columns becomes "".
                .DataBackupID = CInt(Value(DataRow.ItemArray(0), 0))
                .DataFolderGUID() = CStr(Value(DataRow.ItemArray(1), ""))
                .PlanName = CStr(Value(DataRow.ItemArray(2), ""))
                .Location = CStr(Value(DataRow.ItemArray(3), ""))

                ' Columns 4 and 13 are converted without the Value fallback, so they must hold
                ' numbers; a DBNull fails the conversion, and a value outside -32768 to 32767
                ' overflows the Int16 conversion before the enum receives it.
                .DataSourceType() = CType(DataRow.ItemArray(4), Int16)
                .DataSourceName() = CStr(Value(DataRow.ItemArray(5), ""))
                .DataServerName() = CStr(Value(DataRow.ItemArray(6), ""))

                .ServerIPAddress() = CStr(Value(DataRow.ItemArray(7), ""))
                .DatabaseName() = CStr(Value(DataRow.ItemArray(8), ""))

                .LocalComputer = CStr(Value(DataRow.ItemArray(9), ""))
                .LocalIPAddress = CStr(Value(DataRow.ItemArray(10), ""))

                .Details = CStr(Value(DataRow.ItemArray(11), ""))
                .Message = CStr(Value(DataRow.ItemArray(12), ""))
                ' Read like column 4, directly with CInt; the resulting Integer is assigned to the
                ' LogLevels enum without checking that it names a member.
                .LogLevel = CInt(DataRow.ItemArray(13))
                .Notes() = CStr(Value(DataRow.ItemArray(14), ""))
                .ExecutedBy() = CStr(Value(DataRow.ItemArray(15), ""))

                ' Start and finish must convert to dates. The fallback given here is Date's
                ' default, matching what SetRowDataItems writes for an unset time.
                .ExecutionStart() = CDate(Value(DataRow.ItemArray(16), Date.MinValue))
                .ExecutionFinish() = CDate(Value(DataRow.ItemArray(17), Date.MinValue))

            End With

        End Sub

#End Region

#Region "   Set Row Data Items "

        Protected Overrides Sub SetRowDataItems()

            With Me
                ' Each property goes to its column's DefaultValue on the row's table rather than
                ' into the row's own fields, so the values apply to rows added to that table
                ' afterwards; the indices match those used in GetRowDataItems.
                DataRow.Table.Columns(0).DefaultValue = Value(.DataBackupID, 0)
                DataRow.Table.Columns(1).DefaultValue = Value(.DataFolderGUID, "")
                DataRow.Table.Columns(2).DefaultValue = Value(.PlanName, "")
                DataRow.Table.Columns(3).DefaultValue = Value(.Location, "")

                ' DataBackupID, DataSourceType and LogLevel are value types and never Nothing, so
                ' Value always passes them through and their 0 fallback is not used; only string
                ' properties left as Nothing are turned into "".
                DataRow.Table.Columns(4).DefaultValue = Value(.DataSourceType, 0)
                DataRow.Table.Columns(5).DefaultValue = Value(.DataSourceName, "")
                DataRow.Table.Columns(6).DefaultValue = Value(.DataServerName, "")

                DataRow.Table.Columns(7).DefaultValue = Value(.ServerIPAddress, "")
                DataRow.Table.Columns(8).DefaultValue = Value(.DatabaseName, "")

                DataRow.Table.Columns(9).DefaultValue = Value(.LocalComputer, "")
                DataRow.Table.Columns(10).DefaultValue = Value(.LocalIPAddress, "")

                DataRow.Table.Columns(11).DefaultValue = Value(.Details, "")
                DataRow.Table.Columns(12).DefaultValue = Value(.Message, "")
                DataRow.Table.Columns(13).DefaultValue = Value(.LogLevel, 0)
                DataRow.Table.Columns(14).DefaultValue = Value(.Notes, "")
                DataRow.Table.Columns(15).DefaultValue = Value(.ExecutedBy, "")

                ' The two times bypass Value because a Date cannot be Nothing, so an unset time
                ' goes to its column as Date.MinValue.
                DataRow.Table.Columns(16).DefaultValue = Me.ExecutionStart()
                DataRow.Table.Columns(17).DefaultValue = Me.ExecutionFinish()

            End With

        End Sub

#End Region

#End Region


#Region "   Select By   "

        Public Function SelectByDataBackupLog(ByVal e As Integer,
                                              Optional p As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

            Return True

        End Function

        Public Function SelectByDataFolder(ByVal e As String,
                                           Optional p As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

            Return True

        End Function

#End Region


#Region "   Delete By   "

        Public Function DeleteByDataBackupLog(Optional ByVal e As Integer = 0,
                                              Optional ByRef p As Integer = 0) As Boolean


            Return True

        End Function

#End Region


#Region "   Entity Data Methods   "


#End Region


    End Class


End Namespace
