' Acts as a static hub that lets library code ask for editor dialogs without referencing any form.
' Each shared OnOpen method raises the matching shared event, and the host's attached handler
' shows the dialog. Results come back through ByRef arguments: handlers write the edited style,
' shape or text and the DialogResult into the caller's own variables. ActiveForm is a shared
' property that any code can set or read.
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Public Class EventSink
    ''' <summary>
    ''' The events are shared, so a handler attached once serves every caller. If no handler is
    ''' attached, raising does nothing, and the ByRef values stay as the caller set them.
    ''' </summary>
    Public Shared Event OpenStyleEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Style As Style, ByRef DialogResult As DialogResult, ByVal ReadOnlyText As Boolean)
    Public Shared Event OpenShapeEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Shape As Shape, ByRef DialogResult As DialogResult, ByVal ReadOnlyText As Boolean)
    Public Shared Event OpenTextEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult, ByVal ReadOnlyText As Boolean)
    Public Shared Event OpenRTFEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult, ByVal ReadOnlyText As Boolean)
    Public Shared Event OpenFieldSelector(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult)
    Public Shared Event OpenBase64Editor(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult)
    Public Shared Event OpenBase64Form(ByRef Content As String, ByRef DialogResult As DialogResult)
    ''' <summary>
    ''' PublishFile is passed by value as Object, so a handler can change that object's members but
    ''' cannot replace the caller's reference.
    ''' </summary>
    Public Shared Event OpenPublishFileEditor(ByVal wfes As IWindowsFormsEditorService, ByVal PublishFile As Object, ByRef DialogResult As DialogResult)
    Public Shared Event OpenShapesEditor(ByVal wfes As IWindowsFormsEditorService, ByRef DialogResult As DialogResult)

    Public Shared Property ActiveForm() As Form

    ''' <summary>
    ''' ReadOnlyText defaults to False, so callers that omit it pass False to the handlers.
    ''' </summary>
    Public Shared Sub OnOpenStyleEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Style As Style, ByRef DialogResult As DialogResult, Optional ByVal ReadOnlyText As Boolean = False)
        ' With several handlers attached, each one runs in turn and sees the ByRef values left by
        ' the previous one. The caller therefore receives the Style and DialogResult set by the
        ' last handler.
        RaiseEvent OpenStyleEditor(wfes, Style, DialogResult, ReadOnlyText)
    End Sub

    Public Shared Sub OnOpenShapeEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Shape As Shape, ByRef DialogResult As DialogResult, Optional ByVal ReadOnlyText As Boolean = False)
        RaiseEvent OpenShapeEditor(wfes, Shape, DialogResult, ReadOnlyText)
    End Sub

    Public Shared Sub OnOpenTextEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult, Optional ByVal ReadOnlyText As Boolean = False)
        RaiseEvent OpenTextEditor(wfes, Content, DialogResult, ReadOnlyText)
    End Sub

    Public Shared Sub OnOpenRTFEditor(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult, Optional ByVal ReadOnlyText As Boolean = False)
        RaiseEvent OpenRTFEditor(wfes, Content, DialogResult, ReadOnlyText)
    End Sub

    Public Shared Sub OnOpenFieldSelector(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult)
        RaiseEvent OpenFieldSelector(wfes, Content, DialogResult)
    End Sub

    Public Shared Sub OnOpenBase64Editor(ByVal wfes As IWindowsFormsEditorService, ByRef Content As String, ByRef DialogResult As DialogResult)
        RaiseEvent OpenBase64Editor(wfes, Content, DialogResult)
    End Sub

    Public Shared Sub OnOpenBase64Form(ByRef Content As String, ByRef DialogResult As DialogResult)
        RaiseEvent OpenBase64Form(Content, DialogResult)
    End Sub

    Public Shared Sub OnOpenPublishFileEditor(ByVal wfes As IWindowsFormsEditorService, ByVal PublishFile As Object, ByRef DialogResult As DialogResult)
        RaiseEvent OpenPublishFileEditor(wfes, PublishFile, DialogResult)
    End Sub


    ''' <summary>
    ''' There is no content argument, so DialogResult is the only value passed back to the caller.
    ''' </summary>
    Public Shared Sub OnOpenShapesEditor(ByVal wfes As IWindowsFormsEditorService, ByRef DialogResult As DialogResult)
        RaiseEvent OpenShapesEditor(wfes, DialogResult)
    End Sub

End Class
