Namespace DataTools

    ''' <summary>
    ''' Where the data engine's data objects (its data readers among them) are found: their
    ''' namespace and assembly.
    ''' </summary>
    Public NotInheritable Class DataConnect

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property DataObjectNamespace As String
            Get
                Return GetType(DataEngine.Core.DataSource).Namespace
            End Get
        End Property

        Public Shared ReadOnly Property DataObjectAssembly As String
            Get
                Return GetType(DataEngine.Core.DataSource).Assembly.GetName().Name
            End Get
        End Property

    End Class

End Namespace

''' <summary>
''' The wait display while a plan is read: the wait cursor from ShowWaitThread until
''' StopWaitThread.
''' </summary>
Friend Module ReportDesigner

    Friend Sub ShowWaitThread()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Friend Sub StopWaitThread()
        Cursor.Current = Cursors.Default
    End Sub

End Module
