Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Microsoft.Win32


Namespace DataEngine.Core


    ''' <summary>
    ''' Groups RowLocking, which works through one data class, with RegistryLocks, whose Shared
    ''' methods RowLocking calls. Every lock reference RowLocking passes comes from the data class's
    ''' DataSource.ConnectionString.
    ''' </summary>
    Public Class EngineDataLocking

#Region "RECORD SET LOCKING CLASS"

        ''' <summary>
        ''' Provides facilities to Enable Row Locking for linked Assemblies.
        ''' </summary>
        Public Class RowLocking

#Region "CLASS MEMBERS"

            Dim m_Locked As Boolean
            Dim m_LockedBy As String
            Dim m_LockedFrom As String
            Dim m_LockedOn As Date

            ''' <summary>
            ''' Gets the DataClass object associated with the Lock.
            ''' </summary>
            Private _DataClass As EngineDataClassBase

#End Region

#Region "PROPERTIES"

            ''' <summary>
            ''' Gets or sets the Data Class object associated to the Data Row is assigned to.
            ''' </summary>
            <XmlIgnore()> _
            Public Property DataClass() As EngineDataClassBase
                Get
                    Return _DataClass

                End Get

                Set(value As EngineDataClassBase)
                    _DataClass = value

                End Set
            End Property

            ''' <summary>
            ''' Gets the Lock State of the RowLock object.
            ''' </summary>
            Public ReadOnly Property LockedRow As Boolean
                Get
                    Return m_Locked

                End Get
            End Property

            ''' <summary>
            ''' Gets the Username of the user responsible for locking the connection.
            ''' </summary>
            Public ReadOnly Property LockedBy As String
                Get
                    Return m_LockedBy

                End Get
            End Property

            ''' <summary>
            ''' Gets the User-Location / Domain of the user responsible for locking the connection.
            ''' </summary>
            Public ReadOnly Property LockedOn As String
                Get
                    ' LockedOn returns m_LockedFrom, the user location, not a date. The lock time
                    ' is exposed as LockedAt, which reads m_LockedOn.
                    Return m_LockedFrom

                End Get
            End Property

            ''' <summary>
            ''' Returns the Date the connection object was last locked.
            ''' </summary>
            Public ReadOnly Property LockedAt As Date
                Get
                    Return m_LockedOn

                End Get
            End Property


#End Region

            ''' <summary>
            ''' Clears all Locks associated to this Lock Class.
            ''' </summary>
            Public Function ClearAll() As Boolean

                If Not Me._DataClass Is Nothing Then

                End If

            End Function

            ''' <summary>
            ''' Gets the lock state for this RowLocking class.
            ''' </summary>
            ''' <param name="RowIndex">Row Index to Check.</param>
            Public Function GetLock(Optional RowIndex As Integer = 0) As Boolean

                If Not Me._DataClass Is Nothing Then


                End If

            End Function


            Private Sub IgnoreLockCounter()


            End Sub

            ''' <summary>
            ''' Sets the Lock.
            ''' </summary>
            ''' <param name="RowIndex">Specifies the Index of the Row to be Locked; otherwise all rows are locked.</param>
            Public Function SetLock(Optional ByVal RowIndex As Integer = -1, Optional ByVal AppendLockReference As Boolean = True) As Boolean

                If Not Me.DataClass Is Nothing Then

                End If

                Return False

            End Function

            ''' <summary>
            ''' Locks the specified Row.
            ''' </summary>
            ''' <param name="RowIndex">Specifies the Index of the Row to be Locked; otherwise all rows are locked.</param>
            Public Function [Lock](Optional ByVal RowIndex As Integer = -1) As Boolean

                ' Only DataClass is checked here. DataClass.DataSource must also be set, or the
                ' next line throws NullReferenceException. The default RowIndex of -1 is
                ' documented as meaning all rows.
                If Not Me.DataClass Is Nothing Then

                    ' The reference is the exact connection string. Two data classes with the same
                    ' string use the same reference, while the same database reached through a
                    ' differently written string does not. AppendClassLock is always False from
                    ' here. Write is a Sub, so the True below only means it returned without
                    ' throwing.
                    EngineDataLocking.RegistryLocks.Write(False, Me.DataClass.DataSource.ConnectionString, RowIndex)
                    Return True

                End If

                Return False

            End Function

            ''' <summary>
            ''' Locks the specified Row.
            ''' </summary>
            ''' <param name="RowIdentifier">Specifies a Unique Reference for the Row to be Locked;</param>
            Public Function [Lock](ByVal RowIdentifier As String) As Boolean

                ' Locking by identifier calls the string overload of Write. The matching Clear and
                ' IsLocked calls must also use their string overloads.
                If Not Me.DataClass Is Nothing Then

                    EngineDataLocking.RegistryLocks.Write(False, Me.DataClass.DataSource.ConnectionString, RowIdentifier)
                    Return True

                End If

                Return False

            End Function

            ''' <summary>
            ''' Releases the specified Lock from the Source.
            ''' </summary>
            ''' <param name="RowIndex">Specifies the Index of the Row to be Clear; otherwise all rows are Cleared.</param>
            Public Function Clear(Optional ByVal RowIndex As Integer = -1) As Boolean

                If Not Me.DataClass Is Nothing Then

                    ' The reference is read again at call time. If DataSource.ConnectionString has
                    ' changed since Lock, Delete receives a different reference than Write did.
                    EngineDataLocking.RegistryLocks.Delete(Me.DataClass.DataSource.ConnectionString, RowIndex)
                    Return True

                End If

                Return False

            End Function

            ''' <summary>
            ''' Releases the specified Lock from the Source.
            ''' </summary>
            ''' <param name="RowIdentifier">Specifies a Unique Reference for the Row to be Clear.</param>
            Public Function Clear(ByVal RowIdentifier As String) As Boolean

                If Not Me.DataClass Is Nothing Then

                    EngineDataLocking.RegistryLocks.Delete(Me.DataClass.DataSource.ConnectionString, RowIdentifier)
                    Return True

                End If

                Return False

            End Function

            ''' <summary>
            ''' Checks whether a given row is Locked or not.
            ''' </summary>
            ''' <param name="RowIndex">Specifies the Index of the Row to be Checked; otherwise all rows are Checked.</param>
            Public Function IsLocked(Optional ByVal RowIndex As Integer = -1) As Boolean

                ' False is returned both when no data class is set and when the row is not locked.
                ' Callers cannot tell these two cases apart from the result.
                If Not Me.DataClass Is Nothing Then

                    Return EngineDataLocking.RegistryLocks.IsLocked(Me.DataClass.DataSource.ConnectionString, RowIndex)

                End If

                Return False

            End Function

            ''' <summary>
            ''' Checks whether a given row is Locked or not.
            ''' </summary>
            ''' <param name="RowIdentifier">Specifies a Unique Reference for the Row to Check.</param>
            Public Function IsLocked(ByVal RowIdentifier As String) As Boolean

                If Not Me.DataClass Is Nothing Then

                    Return EngineDataLocking.RegistryLocks.IsLocked(Me.DataClass.DataSource.ConnectionString, RowIdentifier)

                End If

                Return False

            End Function

        End Class

#End Region

#Region "GLOBAL DATA LOCKING"

        ''' <summary>
        ''' Provides Registry access to External / Remote locking of the given Class.
        ''' </summary>
        Public Class RegistryLocks

            ''' <summary>
            ''' Every RegistryLocks member is Shared, so lock calls hold no per-instance state. All
            ''' RowLocking objects in the process go through the same methods.
            ''' </summary>
            Const _REGISTRY_PATH As String = "Row Locks"

            ''' <summary>
            ''' Creates a new Instance of the Registry Locking Class.
            ''' </summary>
            Sub New()

            End Sub

            ''' <summary>
            ''' Locks the Class Lock in the Windows Registry.
            ''' </summary>
            Public Shared Sub Write(ByVal AppendClassLock As Boolean, Reference As String, ByVal RowIndex As Integer)

            End Sub

            ''' <summary>
            ''' Locks the Class Lock in the Windows Registry.
            ''' </summary>
            Public Shared Sub Write(ByVal AppendClassLock As Boolean, Reference As String, ByVal RowIdentifier As String)

            End Sub

            ''' <summary>
            ''' Clears the Class Lock in the Windows Registry.
            ''' </summary>
            Public Shared Sub Delete(ByVal Reference As String, ByVal RowIndex As Integer)

            End Sub

            ''' <summary>
            ''' Clears the Class Lock in the Windows Registry.
            ''' </summary>
            Public Shared Sub Delete(ByVal Reference As String, ByVal RowIdentifier As String)

            End Sub

            ''' <summary>
            ''' Checks whether the Class Lock Exists or not.
            ''' </summary>
            Public Shared Function IsLocked(ByVal Reference As String, ByVal RowIndex As Integer) As Boolean

                Return False

            End Function

            ''' <summary>
            ''' Checks whether the Class Lock Exists or not.
            ''' </summary>
            Public Shared Function IsLocked(ByVal Reference As String, ByVal RowIdentifier As String) As Boolean

                Return False

            End Function

            ''' <summary>
            ''' Checks whether the EngineDataTransaction has been locked or not.
            ''' </summary>
            Public Shared Function HasLocks() As Boolean


                Return False

            End Function

            ''' <summary>
            ''' Clears all Locks currently associated with the Application.
            ''' </summary>
            Public Shared Function Clear() As Boolean


                Return False

            End Function

        End Class

#End Region

    End Class
End Namespace
