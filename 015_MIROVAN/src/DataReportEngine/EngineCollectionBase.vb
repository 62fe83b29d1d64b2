Namespace DataReportEngine

    ''' <summary>
    ''' The engine's collection base under the name this namespace's callers use; its list
    ''' behaviour is in MIROVAN.UtilityLibrary.EngineCollectionBase. The report collections hand
    ''' the owning report, the parent element and the namespace on to each of their report items.
    ''' </summary>
    <Serializable()>
    Public Class EngineCollectionBase(Of T)
        Inherits Global.MIROVAN.UtilityLibrary.EngineCollectionBase(Of T)

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub

        Public Sub New(ByVal collection As IEnumerable(Of T))
            MyBase.New(collection)
        End Sub

        ''' <summary>
        ''' The items of the collection.
        ''' </summary>
        <System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()>
        Public ReadOnly Property Values() As List(Of T)
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' The report items of the collection (items that are no report element are passed over).
        ''' </summary>
        Private Iterator Function ReportItems() As IEnumerable(Of ReportBase)
            For Each item As T In Me.ToArray()
                Dim element As ReportBase = TryCast(CObj(item), ReportBase)
                If element IsNot Nothing Then Yield element
            Next
        End Function

        Public Sub SetReport(ByVal e As Report)
            For Each element As ReportBase In ReportItems()
                element.SetReport(e)
            Next
        End Sub

        Public Sub SetParent(ByVal e As ReportBase)
            For Each element As ReportBase In ReportItems()
                element.SetParent(e)
            Next
        End Sub

        Public Sub SetNamespace(ByVal e As String)
            For Each element As ReportBase In ReportItems()
                element.SetNamespace(e)
            Next
        End Sub

        Public Overloads Sub SetItem(ByVal e As Report, ByVal p As ReportBase)
            For Each element As ReportBase In ReportItems()
                element.SetItem(e, p)
            Next
        End Sub

        Public Overloads Sub SetItem(ByVal e As Report, ByVal p As ReportBase, ByVal s As Object)
            For Each element As ReportBase In ReportItems()
                element.SetItem(e, p, s)
            Next
        End Sub

    End Class

End Namespace
