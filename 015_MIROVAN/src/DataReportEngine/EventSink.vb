' Routes requests to open editing dialogs from the report engine's property editing code to
' whatever host code has subscribed, using one class of shared events and a matching shared On
' method for each. A caller passes the editor service, the value being edited and a DialogResult
' by reference; the On method raises the event, each attached handler may overwrite the value and
' the result, and the caller reads both back once the call returns. Because the events and
' ActiveForm are Shared, this state lasts for the whole process and every caller sees the same
' subscribers. Handlers must be attached before an On call, or it returns with its arguments
' unchanged. CSSFileChanged and TableNameChanged carry no arguments and only notify subscribers.
Namespace DataReportEngine
''' <summary>
''' Every member is Shared, so no instance is needed: subscribers use AddHandler on EventSink's
''' events and raisers call the matching On methods. A handler stays attached, and keeps its target
''' object reachable, until RemoveHandler is called for it.
''' </summary>
Public Class EventSink
    ''' <summary>
    ''' Process-wide form reference with no logic of its own here; any assignment overwrites the
    ''' value for all readers, and it is Nothing until first set.
    ''' </summary>
    Public Shared Property ActiveForm As Form
    ''' <summary>
    ''' Carries no arguments, so a subscriber learns only that the event was raised, not which file
    ''' changed or how.
    ''' </summary>
    Public Shared Event CSSFileChanged()
    ''' <summary>
    ''' Pattern shared by most events below: s is the editor service supplied to the property
    ''' editor, p is the value going in and coming out, and r is the dialog outcome. Both p and r
    ''' are ByRef, so a handler must declare the same ByRef parameters to be attached, and whatever
    ''' it assigns to them flows back to the raiser.
    ''' </summary>
    Public Shared Event OpenDataSourceEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenQueryEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenXSLTEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenRuleEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenExpressionEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenFieldContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenDataColumnQueryContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenDataColumnRuleContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenContentEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    ''' <summary>
    ''' This is the only event with both x and y after r. They are passed by value, so they reach
    ''' the handler but never flow back to the caller. OnOpenTextEditor supplies False and an empty
    ''' Size when they are omitted.
    ''' </summary>
    Public Shared Event OpenTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult, x As Boolean, y As System.Drawing.Size)
    Public Shared Event OpenCSSEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenXMLEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    ''' <summary>
    ''' From here on, many events pass a report object rather than a string as p. Because p is
    ''' ByRef, a handler can either change the object in place or assign a different instance, and
    ''' the raiser then holds the replacement.
    ''' </summary>
    Public Shared Event OpenChartEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportCharting, ByRef r As DialogResult)
    ''' <summary>
    ''' Takes ReportChartingBase, a separate type from the ReportCharting of OpenChartEditor.
    ''' Subscribers to one event therefore never receive the other's calls.
    ''' </summary>
    Public Shared Event OpenChartBaseEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportChartingBase, ByRef r As DialogResult)
    Public Shared Event OpenDataTableEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTabling, ByRef r As DialogResult)
    Public Shared Event OpenDataTableGroupEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTableGrouping, ByRef r As DialogResult)
    Public Shared Event OpenDataPivotTableEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataPivotTabling, ByRef r As DialogResult)
    Public Shared Event OpenDataTableRowRuleEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportTableRowRule, ByRef r As DialogResult)
    Public Shared Event OpenDataTableFilterEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTableFilter, ByRef r As DialogResult)
    Public Shared Event OpenDataDistinctEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTableDistinct, ByRef r As DialogResult)
    ''' <summary>
    ''' This event, OpenDataContextEditor and OpenFolderSelect are the three that put an
    ''' ITypeDescriptorContext first. It gives the handler the component and property being edited
    ''' as well as the editor service.
    ''' </summary>
    Public Shared Event OpenDataContextBaseEditor(c As System.ComponentModel.ITypeDescriptorContext, s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataContextBase, ByRef r As DialogResult)
    Public Shared Event OpenDataContextEditor(c As System.ComponentModel.ITypeDescriptorContext, s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataContext, ByRef r As DialogResult)
    Public Shared Event OpenDataTableSeparatorEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTablingSeparator, ByRef r As DialogResult)
    Public Shared Event OpenCalendarEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportCalendaring, ByRef r As DialogResult)
    Public Shared Event OpenBarcodeEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBarCode, ByRef r As DialogResult)
    Public Shared Event OpenQRCodeEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportQRCode, ByRef r As DialogResult)
    ''' <summary>
    ''' Like OpenDataSortTextEditor, it carries a by-value Boolean x after r. Its meaning is left to
    ''' the handler.
    ''' </summary>
    Public Shared Event OpenDataFilterTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult, x As Boolean)
    Public Shared Event OpenDataSortTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult, x As Boolean)
    Public Shared Event OpenBaseImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBaseImage, ByRef r As DialogResult)
    Public Shared Event OpenImagingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportImaging, ByRef r As DialogResult)
    ''' <summary>
    ''' Edits a System.Drawing.Image directly. A handler that assigns a new image replaces the
    ''' caller's reference, and nothing in this class disposes the old one.
    ''' </summary>
    Public Shared Event OpenSystemImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As Drawing.Image, ByRef r As DialogResult)
    Public Shared Event OpenShapeImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportShapeBase, ByRef r As DialogResult)
    Public Shared Event OpenShapeTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportShapeText, ByRef r As DialogResult)
    Public Shared Event OpenGaugeImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportGaugeBase, ByRef r As DialogResult)
    Public Shared Event OpenSubReportingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportSubReporting, ByRef r As DialogResult)
    ''' <summary>
    ''' Takes ReportBase, while OpenItemEditor below takes ReportItem. Each object type has its own
    ''' event, so the raiser picks the handler set by choosing which On method to call.
    ''' </summary>
    Public Shared Event OpenBaseEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBase, ByRef r As DialogResult)
    Public Shared Event OpenItemEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportItem, ByRef r As DialogResult)
    Public Shared Event OpenFontEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportFont, ByRef r As DialogResult)
    Public Shared Event OpenBackgroundEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBackground, ByRef r As DialogResult)
    Public Shared Event OpenBase64Editor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenBase64DrawingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenDrawingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenResourceEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    ''' <summary>
    ''' OpenPublishFileEditor and OpenReportPublishFileEditor have identical signatures over
    ''' PublishFile. The event chosen, not the argument type, decides which handlers run.
    ''' </summary>
    Public Shared Event OpenPublishFileEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As PublishFile, ByRef r As DialogResult)
    Public Shared Event OpenReportPublishFileEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As PublishFile, ByRef r As DialogResult)
    Public Shared Event OpenPDFDocumentSettingsEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ContentConvertor.PDFDocument.Settings, ByRef r As DialogResult)
    ''' <summary>
    ''' Pairs the descriptor context with a ReportItemFolder. The handler can therefore tell which
    ''' component's folder property is being chosen before writing the selection back through p.
    ''' </summary>
    Public Shared Event OpenFolderSelect(c As System.ComponentModel.ITypeDescriptorContext, s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportItemFolder, ByRef r As DialogResult)
    Public Shared Event OpenReportBuildLogViewer(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBuildLog, ByRef r As DialogResult)
    ''' <summary>
    ''' Selectors follow the same string round trip as the editors: a handler writes the chosen
    ''' value into p and the outcome into r.
    ''' </summary>
    Public Shared Event OpenGlobalSelector(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    Public Shared Event OpenRunningTotalSelector(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
    ''' <summary>
    ''' Second notification without arguments; it is raised through OnTableNameChanged.
    ''' </summary>
    Public Shared Event TableNameChanged()


    ''' <summary>
    ''' Visual Basic lets only the declaring class use RaiseEvent. Each On method is therefore the
    ''' way code elsewhere triggers its event.
    ''' </summary>
    Public Overloads Shared Sub OnCSSFileChanged()
        RaiseEvent CSSFileChanged()
    End Sub
    ''' <summary>
    ''' Handlers run in the order they were added, and each sees p and r as the previous one left
    ''' them, so with several subscribers the last writer decides the result. For example, if a
    ''' caller passes r = DialogResult.None and no handler is attached, r is still None on return.
    ''' If a handler throws, later handlers are skipped and the exception reaches the caller.
    ''' </summary>
    Public Overloads Shared Sub OnOpenDataSourceEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenDataSourceEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenQueryEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenQueryEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenContextEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenXSLTEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenXSLTEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' Rule, field-context and data-column context editors all use the plain string round trip.
    ''' They differ only in which event, and so which subscriber, receives the call.
    ''' </summary>
    Public Overloads Shared Sub OnOpenRuleEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenRuleEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenFieldContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenFieldContextEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataColumnQueryContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenDataColumnQueryContextEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataColumnRuleContextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenDataColumnRuleContextEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenExpressionEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenExpressionEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenContentEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenContentEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' Omitted optional arguments arrive as False and a 0 by 0 Size, because Nothing for a Size
    ''' structure is its default value. Through this method, a caller cannot tell "not given" apart
    ''' from an explicitly empty size.
    ''' </summary>
    Public Overloads Shared Sub OnOpenTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult, Optional x As Boolean = False, Optional y As System.Drawing.Size = Nothing)
        RaiseEvent OpenTextEditor(s, p, r, x, y)
    End Sub
    Public Overloads Shared Sub OnOpenXMLEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenXMLEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' If the caller passes a field or local, it sees a replaced instance directly. If it passes a
    ''' property, Visual Basic copies the result back into that property after the call returns.
    ''' </summary>
    Public Overloads Shared Sub OnOpenChartEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportCharting, ByRef r As DialogResult)
        RaiseEvent OpenChartEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenChartBaseEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportChartingBase, ByRef r As DialogResult)
        RaiseEvent OpenChartBaseEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataTableEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTabling, ByRef r As DialogResult)
        RaiseEvent OpenDataTableEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataTableGroupEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTableGrouping, ByRef r As DialogResult)
        RaiseEvent OpenDataTableGroupEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataPivotTableEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataPivotTabling, ByRef r As DialogResult)
        RaiseEvent OpenDataPivotTableEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataTableRowRuleEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportTableRowRule, ByRef r As DialogResult)
        RaiseEvent OpenDataTableRowRuleEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataTableFilterEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTableFilter, ByRef r As DialogResult)
        RaiseEvent OpenDataTableFilterEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataDistinctEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTableDistinct, ByRef r As DialogResult)
        RaiseEvent OpenDataDistinctEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' Forwards c untouched together with the service. Handlers for the data-context events receive
    ''' the same descriptor context the caller was given.
    ''' </summary>
    Public Overloads Shared Sub OnOpenDataContextBaseEditor(c As System.ComponentModel.ITypeDescriptorContext, s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataContextBase, ByRef r As DialogResult)
        RaiseEvent OpenDataContextBaseEditor(c, s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataContextEditor(c As System.ComponentModel.ITypeDescriptorContext, s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataContext, ByRef r As DialogResult)
        RaiseEvent OpenDataContextEditor(c, s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDataTableSeparatorEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportDataTablingSeparator, ByRef r As DialogResult)
        RaiseEvent OpenDataTableSeparatorEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenBaseImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBaseImage, ByRef r As DialogResult)
        RaiseEvent OpenBaseImageEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenImagingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportImaging, ByRef r As DialogResult)
        RaiseEvent OpenImagingEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' Because p is ByRef, a handler that sets it to Nothing clears the caller's image reference
    ''' when the call returns.
    ''' </summary>
    Public Overloads Shared Sub OnOpenSystemImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As Drawing.Image, ByRef r As DialogResult)
        RaiseEvent OpenSystemImageEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenShapeImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportShapeBase, ByRef r As DialogResult)
        RaiseEvent OpenShapeImageEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenShapeTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportShapeText, ByRef r As DialogResult)
        RaiseEvent OpenShapeTextEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenGaugeImageEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportGaugeBase, ByRef r As DialogResult)
        RaiseEvent OpenGaugeImageEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' Same contract as the other object editors: the sub-report instance and the dialog result may
    ''' both come back changed.
    ''' </summary>
    Public Overloads Shared Sub OnOpenSubReportingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportSubReporting, ByRef r As DialogResult)
        RaiseEvent OpenSubReportingEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenBaseEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBase, ByRef r As DialogResult)
        RaiseEvent OpenBaseEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenItemEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportItem, ByRef r As DialogResult)
        RaiseEvent OpenItemEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenFontEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportFont, ByRef r As DialogResult)
        RaiseEvent OpenFontEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenBackgroundEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBackground, ByRef r As DialogResult)
        RaiseEvent OpenBackgroundEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' OnOpenBase64Editor and OnOpenBase64DrawingEditor pass p as a plain String. This class hands
    ''' it to the handler unaltered and does no encoding or decoding itself.
    ''' </summary>
    Public Overloads Shared Sub OnOpenBase64Editor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenBase64Editor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenBase64DrawingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenBase64DrawingEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenDrawingEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenDrawingEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' Raises the plain publish-file event. OnOpenReportPublishFileEditor below takes the same
    ''' arguments but raises the other event, so swapping the two calls would reach different
    ''' subscribers.
    ''' </summary>
    Public Overloads Shared Sub OnOpenPublishFileEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As PublishFile, ByRef r As DialogResult)
        RaiseEvent OpenPublishFileEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenReportPublishFileEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As PublishFile, ByRef r As DialogResult)
        RaiseEvent OpenReportPublishFileEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' The settings object travels by reference like the report objects. A handler may edit it in
    ''' place or return a new Settings instance.
    ''' </summary>
    Public Overloads Shared Sub OnOpenPDFDocumentSettingsEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ContentConvertor.PDFDocument.Settings, ByRef r As DialogResult)
        RaiseEvent OpenPDFDocumentSettingsEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenResourceEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenResourceEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenCSSEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenCSSEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' Forwards the context first, then the service, matching the event's parameter order. The
    ''' raise-and-read-back behaviour is the same as for the other editors.
    ''' </summary>
    Public Overloads Shared Sub OnOpenFolderSelect(c As System.ComponentModel.ITypeDescriptorContext, s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportItemFolder, ByRef r As DialogResult)
        RaiseEvent OpenFolderSelect(c, s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenReportBuildLogViewer(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBuildLog, ByRef r As DialogResult)
        RaiseEvent OpenReportBuildLogViewer(s, p, r)
    End Sub
    ''' <summary>
    ''' Calendar, barcode and QR code editors each have their own event and object type. A host that
    ''' subscribes to only some of them leaves the rest as calls that return unchanged.
    ''' </summary>
    Public Overloads Shared Sub OnOpenCalendarEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportCalendaring, ByRef r As DialogResult)
        RaiseEvent OpenCalendarEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenBarcodeEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportBarCode, ByRef r As DialogResult)
        RaiseEvent OpenBarcodeEditor(s, p, r)
    End Sub
    Public Overloads Shared Sub OnOpenQRCodeEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As ReportQRCode, ByRef r As DialogResult)
        RaiseEvent OpenQRCodeEditor(s, p, r)
    End Sub
    ''' <summary>
    ''' When omitted, x defaults to False. Since it is passed ByVal, any change a handler makes to
    ''' it is not returned.
    ''' </summary>
    Public Overloads Shared Sub OnOpenDataFilterTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult, Optional x As Boolean = False)
        RaiseEvent OpenDataFilterTextEditor(s, p, r, x)
    End Sub
    ''' <summary>
    ''' Shares the optional Boolean default with OnOpenDataFilterTextEditor but raises a separate
    ''' event. Filter and sort handlers are therefore attached independently.
    ''' </summary>
    Public Overloads Shared Sub OnOpenDataSortTextEditor(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult, Optional x As Boolean = False)
        RaiseEvent OpenDataSortTextEditor(s, p, r, x)
    End Sub
    Public Overloads Shared Sub OnOpenGlobalSelector(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenGlobalSelector(s, p, r)
    End Sub
    ''' <summary>
    ''' Like OnOpenGlobalSelector, it leaves p and r as passed when no handler is attached. A caller
    ''' should check r before trusting p.
    ''' </summary>
    Public Overloads Shared Sub OnOpenRunningTotalSelector(s As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef p As String, ByRef r As DialogResult)
        RaiseEvent OpenRunningTotalSelector(s, p, r)
    End Sub
    ''' <summary>
    ''' Raising with no subscribers does nothing. A notification sent before any handler is attached
    ''' is lost rather than queued.
    ''' </summary>
    Public Overloads Shared Sub OnTableNameChanged()
        RaiseEvent TableNameChanged()
    End Sub
End Class
End Namespace
