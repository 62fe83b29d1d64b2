Namespace Global.MIROVAN.DataConnect.Core

    ''' <summary>
    ''' The factory of data store connections that the backup form and the program's settings hold.
    ''' </summary>
    Public Class DataStoreFactory
    End Class

End Namespace
