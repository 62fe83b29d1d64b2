' Keeps a shared registry of DataSource objects plus one active DataSource. Activate registers a
' source and makes it the active one. Clear closes each registered open source before emptying the
' registry, and Dispose runs Clear and then sets the Disposed flag.
Namespace DataEngine.Core

Public Class DataSourceFactory

    ''' <summary>
    ''' The default DataSource made here is not added to DataSources, so Clear does not close it.
    ''' </summary>
    Shared Sub New()
        DataSources = New DataSources
        DataClass = New DataClass
        DataSource = New DataSource
        _disposed = False
	End Sub

    Public Sub New()
        '
    End Sub

	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.Browsable(False)> _
	Public Shared ReadOnly Property Disposed() As Boolean
        Get
			Return _disposed
		End Get
    End Property

	Public Shared Sub Dispose()
		Clear()
		_disposed = True
    End Sub

    <System.Xml.Serialization.XmlIgnore()> _
    Public Shared DataClass As DataClass

    <System.Xml.Serialization.XmlIgnore()> _
    Public Shared DataSource As DataSource

    <System.Xml.Serialization.XmlIgnore()> _
	Public Shared DataSources As DataSources

    ''' <summary>
    ''' Checking Contains first keeps repeated Activate calls on one source from adding it twice.
    ''' </summary>
    Public Shared Sub Add(ByVal e As DataSource)
        If Not DataSources.Contains(e) Then DataSources.Add(e)
    End Sub

	Public Shared Sub Remove(ByVal e As DataSource)
		DataSources.Remove(e)
	End Sub

	Public Shared Sub Clear()
		' Sources are closed before the list is emptied, while they can still be reached.
		For Each source As DataSource In DataSources
			source.CloseIfOpen()
		Next
		DataSources.Clear()
	End Sub

    Public Shared Sub Activate(ByVal e As DataSource)
		Add(e)
		DataSource = e
	End Sub

#Region "Private Data"

	Private Shared _disposed As Boolean

#End Region

End Class

End Namespace
