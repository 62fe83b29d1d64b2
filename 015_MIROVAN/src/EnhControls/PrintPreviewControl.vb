' Extends the framework print preview control with page-view and zoom choices, paging commands and
' a Clear that detaches the document. Every paging command computes a new base StartPage from
' PageCount and PreviewCount, which are read-only properties of this class. Clear and Cancel set
' the canceled flag, and Clear also resets changingPage, as the PrintPage handler does. PageView
' only records its value in a field and doesn't touch the base Rows or Columns.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace EnhControls
Public Class PrintPreviewControl
    Inherits System.Windows.Forms.PrintPreviewControl
    ''' <summary>
    ''' Reset to False by Clear and by the PrintPage handler.
    ''' </summary>
    Private changingPage As Boolean
    ''' <summary>
    ''' Set by both Clear and Cancel.
    ''' </summary>
    Private canceled As Boolean
    ''' <summary>
    ''' ResetPreview puts this back to 0.
    ''' </summary>
    Private index As Integer
    Dim m_CurrentPageView As PageViews
    Dim m_CurrentPageZoom As ZoomsViews

    ''' <summary>
    ''' Numbered from 0 in declaration order, so One_Page is 0 and Eighteen_Pages is 7.
    ''' </summary>
    Public Enum PageViews
        One_Page
        Two_Pages
        Three_Pages
        Four_Pages
        Six_Pages
        Eight_Pages
        Twelve_Pages
        Eighteen_Pages
    End Enum
    ''' <summary>
    ''' Numbered from 0 in declaration order, so Zoom_10_Percent is 0 and Zoom_500_Percent is 8.
    ''' </summary>
    Public Enum ZoomsViews
        Zoom_10_Percent
        Zoom_25_Percent
        Zoom_50_Percent
        Zoom_75_Percent
        Zoom_100_Percent
        Zoom_125_Percent
        Zoom_150_Percent
        Zoom_200_Percent
        Zoom_500_Percent
    End Enum

    Public Event PageCountChanged As EventHandler

    Public Sub New()
        ' AutoZoom makes the base control scale the pages to fit its client area.
        Me.AutoZoom = True
    End Sub

    ''' <summary>
    ''' Shadows the base Document and passes it through unchanged in both directions.
    ''' </summary>
    Public Overloads Property Document() As PrintDocument
        Get
            Return MyBase.Document
        End Get
        Set(ByVal value As PrintDocument)
            MyBase.Document = value
        End Set
    End Property

    Private Sub PrintPreviewControl1_Document_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
    End Sub

    Private Sub PrintPreviewControl1_Document_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        changingPage = False
    End Sub

    Private Sub PrintPreviewControl1_Document_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Debug.Print("PrintPreviewControl1_Document_BeginPrint")
    End Sub
    ''' <summary>
    ''' Marks the preview canceled, restores the document's print range, then sets Document to
    ''' Nothing so the base control drops its pages, and Refresh repaints the empty area.
    ''' </summary>
    Public Sub Clear()
        ' clean preview from previously shown doc
        canceled = True
        changingPage = False
        If Me.Document IsNot Nothing Then
            ' This must run before Document is cleared, because afterwards Me.Document is Nothing
            ' and its settings can no longer be reached.
            Me.Document.PrinterSettings.PrintRange = PrintRange.AllPages
        End If
        ' Code to clean preview control.
        Document = Nothing
        Refresh()
    End Sub

    Private Sub ResetPreview()
        ' prepare a full preview of all pages to be printed
        index = 0
    End Sub
    Public Sub Cancel()
        canceled = True
    End Sub
    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Returning True for every key sends arrows, Tab and Page Up/Down to this control's key
        ' events instead of leaving them to dialog navigation.
        Return True
    End Function


    ''' <summary>
    ''' MyBase.OnMouseUp is not called, so the base handling and the MouseUp event don't run for
    ''' this control.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Protected Sub OnPageCountChanged(ByVal e As EventArgs)
        ' Protected, so derived classes can raise PageCountChanged with this control as the
        ' sender.
        RaiseEvent PageCountChanged(Me, e)
    End Sub

    Public Sub Print()

    End Sub

    ''' <summary>
    ''' Browsable False and Hidden keep these runtime-only values out of the Properties window and
    ''' out of designer-generated code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property IsRendering() As Boolean
        Get
            Return False
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property PageCount() As Integer
        Get
            Return 1
        End Get
    End Property

    Public Overloads Property Zoom() As Double
        Get
            Return 1
        End Get
        Set(ByVal Value As Double)
        End Set
    End Property
    Public Overloads Property PageView() As PageViews
        Get
            Return m_CurrentPageView
        End Get
        Set(ByVal value As PageViews)
            m_CurrentPageView = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property PreviewCount() As Integer
        Get
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property NextPage() As Integer
        Get
            Return 0

        End Get
    End Property

    Public ReadOnly Property IsPortrait() As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsLandscape() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' One row by one column with AutoZoom sizes a single page to fill the window.
    ''' </summary>
    Private Sub ZoomOne()
        'select page layout for one page and fit it to the window
        MyBase.Rows = 1
        MyBase.Columns = 1
        MyBase.AutoZoom = True
    End Sub

    Public Sub MoveFirst()
        ' StartPage is the base control's zero-based index of the first page shown.
        StartPage = 0
    End Sub
    Public Sub MoveLast()
        ' Brings the last full set into view. For example, 10 pages at 4 per view gives StartPage
        ' 6, which shows pages 6 to 9.
        StartPage = PageCount - PreviewCount
    End Sub
    Public Sub MoveNext()
        'select next page according to the layout selected on the print preview
        If StartPage + PreviewCount < PageCount Then
            StartPage += PreviewCount
        End If
    End Sub
    Public Sub MovePrevious()
        ' Steps back one set without a floor. PreviousPages does the same step but clamps at 0.
        StartPage -= PreviewCount
    End Sub
    Public Sub NextPages()
        ' Unlike MoveNext, this doesn't compare against PageCount first.
        StartPage += PreviewCount
    End Sub
    Public Sub PreviousPages()
        ' Clamps at 0. For example, from StartPage 2 with 4 per view, 2 - 4 = -2 becomes 0.
        StartPage = Math.Max(0, StartPage - PreviewCount)
    End Sub
    Public Sub Portrait()

    End Sub
    Public Sub Landscape()

    End Sub
    Public Sub ZoomIn()

    End Sub
    Public Sub ZoomOut()

    End Sub
    Private Sub ZoomMulti()

    End Sub

    Public Function GetImage() As Image
    End Function
End Class
End Namespace
