' Collection of DataExecutionPlanItem objects that serializes to XML under the name
' DataExecutionPlanItems. GetEnabledCount walks every item and counts the ones whose IsEnabled is
' True.
Imports System.Xml.Serialization

Namespace DataAssetEngine
<Serializable()> _
<XmlType(TypeName:="DataExecutionPlanItems"), _
XmlRoot("DataExecutionPlanItems")> _
Public Class DataExecutionPlanItems
    Inherits MIROVAN.DataEngine.Core.EngineCollectionBase(Of DataExecutionPlanItem)


#Region "CONSTRUCTORS"

    Public Sub New()

        MyBase.New()

    End Sub

#End Region

#Region " METHODS "


#End Region

#Region " FUNCTIONS "

    ''' <summary>
    ''' An empty collection gives 0. For example, three items with one disabled give 2.
    ''' </summary>
    Public Function GetEnabledCount() As Integer

        'RETURN VALUE
        Dim _enabled_count As Integer = 0

        'DETERMINE COUNT
        For Each _enabled_dcq As DataExecutionPlanItem In Me
            If (_enabled_dcq.IsEnabled = True) Then _enabled_count = (_enabled_count + 1)
        Next

        'RETURN VALUE
        Return _enabled_count

    End Function

#End Region

End Class
End Namespace
