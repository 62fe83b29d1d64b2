Namespace DataEngine.Core


    ''' <summary>
    ''' Represents a Data Class to be used to Manage a DataEngine Class Object.
    ''' </summary>
    <System.Serializable()> _
    Public Class DataClass
        Inherits MIROVAN.DataEngine.Core.EngineDataClassBase


        ''' <summary>
        ''' Constructs a new Instance of a Data Class.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Constructs a new Instance of a Data Class.
        ''' </summary>
        Public Sub New(ByVal XmlFile As String)


        End Sub

        ''' <summary>
        ''' Constructs a new Instance of a Data Class.
        ''' </summary>
        Public Sub New(ByVal DataSet As DataSet)

        End Sub

        ''' <summary>
        ''' Constructs a new Instance of a Data Class.
        ''' </summary>
        ''' <param name="dataRowIndex">Specifies the Data Row index</param>
        Public Sub New(ByVal dataRowIndex As Integer)

        End Sub

        ''' <summary>
        ''' Constructs a new Instance of a Data Class.
        ''' </summary>
        ''' <param name="dataRowIdentityValue">Specifies the Data Row Identitiy Value</param>
        Public Sub New(ByVal dataRowIdentityValue As System.Guid)

        End Sub

        ''' <summary>
        ''' Constructs a new Instance of a Data Class.
        ''' </summary>
        ''' <param name="dataSource">Specifies the Data Source.</param>
        Public Sub New(ByVal dataSource As DataSource)

        End Sub

    End Class
End Namespace
