''' <summary>
''' The data set a data query project reads its data source into; the data query designer's
''' project editor holds one as its data source.
''' </summary>
Public Class DataSetBase
    Inherits System.Data.DataSet
End Class
