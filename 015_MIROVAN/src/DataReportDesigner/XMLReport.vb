' Shows a data item as an XML report in a browser control inherited from HTMLReportBase. Loading a
' data item re-renders at once: the DataItem setter calls InitProperties, which calls
' WriteToWebBrowser, which reads the XML property and loads its text into the browser.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DataReportDesigner
<System.Drawing.ToolboxBitmap(GetType(MIROVAN.DataReportDesigner.XMLReport), "LoanXMLReport.ToolboxBitmap")> _
Partial Public Class XMLReport
    Inherits DataAssetDesigner.HTMLReportBase


#Region "Properties"
    Private WithEvents m_DataItem As Object
    Private m_XMLFile As String

    Public Property DataItem As Object
        Get
            Return m_DataItem
        End Get
        Set(value As Object)
            m_DataItem = value
            InitProperties()
        End Set
    End Property

    Public Property XML As String
        Get
            ' The item is cast to a DataTable and converted with the XMLStylesheet3 output type,
            ' so the text is rebuilt from the current item on every read.
            Dim xmlText As String = MIROVAN.DataReportEngine.OutputAdaptor.AdaptDataTable(MIROVAN.Toolkit.CastAs(Of DataTable)(m_DataItem), MIROVAN.DataReportEngine.OutputAdaptor.OutputTypeEnum.XMLStylesheet3)
            Return xmlText
        End Get
        Set(value As String)
            ' Assigning any value re-renders the report from the current DataItem.
            WriteToWebBrowser()
        End Set
    End Property
#End Region


    Public Sub InitProperties()
        WriteToWebBrowser()
    End Sub

    Public Sub ApplyChanges()

    End Sub

    Private Sub WriteToWebBrowser()
        'Each report designer should handle this differently
        Dim xmlText As String = XML

        LoadFromString(xmlText)

    End Sub

    Private Sub OnValueChanged(sender As Object)
        InitProperties()
    End Sub

    Public Function IsValidated() As Boolean
        'Validate Report
        Return True
    End Function

    Public Overrides Sub Clear()
        MyBase.Clear()
    End Sub

    Public Sub LoadData(Optional ByVal aData As Object = Nothing)
        DataItem = aData


    End Sub

End Class
End Namespace
