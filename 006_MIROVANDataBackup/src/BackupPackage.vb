''' <summary>
''' The backup a DataSourceBackupForm runs: the data source connection it backs up and the folder
''' the backup is written to.
''' </summary>
Public Class BackupPackage

    Public Property DataSourceConnection As MIROVAN.DataAssetEngine.DataSourceConnection

    Public Property Directory As String

End Class
