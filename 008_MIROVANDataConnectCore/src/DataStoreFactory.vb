''' <summary>
''' The factory of the program's data asset store connections that the settings hold (the data
''' query manager's settings and the data source backup form hand it on).
''' </summary>
<Serializable()> _
Public Class DataStoreFactory
End Class
