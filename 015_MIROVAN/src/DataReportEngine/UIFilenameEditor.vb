#Region "Imports directives"
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
#End Region

Namespace DataReportEngine
    ''' <summary>
    ''' DataURI string editor.
    ''' </summary>
    Public Class UIFilenameEditor
        Inherits System.Drawing.Design.UITypeEditor

#Region " Methods "

        ''' <summary>
        ''' Modal shows the "..." button that calls EditValue.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        End Function

        ''' <summary>
        ''' The first match in the order SaveFile, OpenFile, OpenFolder picks the dialog. With none
        ''' of them, value comes back unchanged and no dialog opens; Cancel also returns value
        ''' unchanged.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All)> _
        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
            ' Get the property descriptor
            Dim property_descriptor As PropertyDescriptor = context.PropertyDescriptor
            ' Get the Filter Options
            Dim Attribute As FileDialogFilterAttribute = _
                CType(context.PropertyDescriptor.Attributes(GetType(FileDialogFilterAttribute)), FileDialogFilterAttribute)
            ' Without a FileDialogFilterAttribute every file is shown. A filter uses FileDialog
            ' "Text|pattern" pairs, and a malformed one throws ArgumentException when assigned.
            Dim Filter As String = If(Attribute IsNot Nothing, Attribute.Filter, "All Files|*.*")
            ' Use the FileDialogs
            If context.PropertyDescriptor.Attributes(GetType(SaveFileAttribute)) IsNot Nothing Then
                ' Any SaveFileAttribute takes this branch, whatever its OverwritePrompt.
                Dim Attr As SaveFileAttribute = _
                    CType(context.PropertyDescriptor.Attributes(GetType(SaveFileAttribute)), SaveFileAttribute)
                Using dlg As New SaveFileDialog()
                With dlg
                    .AddExtension = True
                    ' GetExtension keeps the dot, e.g. ".xml" for "a.xml", and the dialog drops
                    ' it. With AddExtension on, a name typed without an extension gets it.
                    .DefaultExt = System.IO.Path.GetExtension(CStr(value))
                    .Filter = Filter
                    ' The dialog opens on the property's current value, read from the instance.
                    .FileName = CStr(property_descriptor.GetValue(context.Instance))
                    .OverwritePrompt = Attr.OverwritePrompt
                    If .ShowDialog(Form.ActiveForm) = DialogResult.OK Then
                        Return .FileName
                    Else
                        Return value
                    End If
                End With
                End Using
            ElseIf context.PropertyDescriptor.Attributes(GetType(OpenFileAttribute)) IsNot Nothing Then
                ' As above, any OpenFileAttribute, whatever its CheckFileExists.
                Dim Attr As OpenFileAttribute = _
                    CType(context.PropertyDescriptor.Attributes(GetType(OpenFileAttribute)), OpenFileAttribute)
                Using dlg As New OpenFileDialog()
                With dlg
                    .Filter = Filter
                    .FileName = CStr(property_descriptor.GetValue(context.Instance))
                    .CheckFileExists = Attr.CheckFileExists
                    If .ShowDialog(Form.ActiveForm) = DialogResult.OK Then
                        Return .FileName
                    Else
                        Return value
                    End If
                End With
                End Using
            ElseIf context.PropertyDescriptor.Attributes(GetType(OpenFolderAttribute)) IsNot Nothing Then
                ' As above, any OpenFolderAttribute, whatever its ShowNewFolderButton.
                Dim Attr As OpenFolderAttribute = _
                    CType(context.PropertyDescriptor.Attributes(GetType(OpenFolderAttribute)), OpenFolderAttribute)
                Using dlg As New FolderBrowserDialog()
                With dlg
                    .ShowNewFolderButton = Attr.ShowNewFolderButton
                    If .ShowDialog(Form.ActiveForm) = DialogResult.OK Then
                        Return .SelectedPath
                    Else
                        Return value
                    End If
                End With
                End Using
            End If
            Return value
        End Function

#End Region

    End Class

    '''<summary>
    ''' File Dialog Filter Attribute.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> _
    Public Class FileDialogFilterAttribute
        Inherits System.Attribute

#Region "Fields"

        Private mFilter As String

#End Region

#Region "Properties"
        ''' <summary>
        ''' Returns the Filetr Options.
        ''' </summary>
        Public ReadOnly Property Filter() As String
            Get
                Return mFilter
            End Get
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Returns a <see cref="FileDialogFilterAttribute" />.
        ''' </summary>
        Public Sub New(ByVal Filter As String)
            mFilter = Filter
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Save File Attribute.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> _
    Public Class SaveFileAttribute
        Inherits System.Attribute

#Region "Properties"

        Private P_OverwritePrompt As Boolean
        ''' <summary>
        ''' Returns True if the Overwrite Prompt is active.
        ''' </summary>
        Public Property OverwritePrompt() As Boolean
            Get
                Return P_OverwritePrompt
            End Get
            Set(ByVal value As Boolean)
                P_OverwritePrompt = value
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Override the Default Constructor.
        ''' </summary>
        Public Sub New()
            ' True by default.
            P_OverwritePrompt = True
        End Sub

        ''' <summary>
        ''' Override the Default Constructor.
        ''' </summary>
        ''' <param name="Overwrite"></param>
        Public Sub New(ByVal Overwrite As Boolean)
            P_OverwritePrompt = Overwrite
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Open File Attribute.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> _
    Public Class OpenFileAttribute
        Inherits System.Attribute

#Region "Properties"

        Private P_CheckFileExists As Boolean

        ''' <summary>
        ''' Returns True if Check File Exists option is active.
        ''' </summary>
        Public Property CheckFileExists() As Boolean
            Get
                Return P_CheckFileExists
            End Get
            Set(ByVal value As Boolean)
                P_CheckFileExists = value
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Override the Default Constructor.
        ''' </summary>
        Public Sub New()
            ' True by default.
            CheckFileExists = True
        End Sub

        ''' <summary>
        ''' Override the Default Constructor.
        ''' </summary>
        ''' <param name="CheckExists"></param>
        Public Sub New(ByVal CheckExists As Boolean)
            P_CheckFileExists = CheckExists
        End Sub

#End Region

    End Class

    ''' <summary> 
    ''' Open Folder File Attribute. 
    ''' </summary> 
    <AttributeUsage(AttributeTargets.Property)> _
    Public Class OpenFolderAttribute
        Inherits System.Attribute

#Region "Properties"

        Private P_ShowNewFolderButton As Boolean

        ''' <summary> 
        ''' Returns True if Check New Folder Button option is active. 
        ''' </summary> 
        Public Property ShowNewFolderButton() As Boolean
            Get
                Return P_ShowNewFolderButton
            End Get
            Set(ByVal value As Boolean)
                P_ShowNewFolderButton = value
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary> 
        ''' Override the Default Constructor. 
        ''' </summary> 
        Public Sub New()
            ' True by default.
            ShowNewFolderButton = True
        End Sub

        ''' <summary> 
        ''' Override the Default Constructor. 
        ''' </summary> 
        ''' <param name="AllowNewFolderButton"></param> 
        Public Sub New(ByVal AllowNewFolderButton As Boolean)
            P_ShowNewFolderButton = AllowNewFolderButton
        End Sub

#End Region

    End Class

End Namespace
