' Stands in as a Windows Forms editor service, service provider and type-descriptor context for an
' object that holds a collection property. ShowEditor is the shared entry point: it wraps the
' object in an instance, checks through reflection that the named property exists when editing is
' allowed, and returns the shared dialog result. That result is static, so whatever was last
' assigned through DialogResult is what both ShowEditor and ShowDialog report for every instance.
' The drop-down members and OnComponentChanged do nothing, and OnComponentChanging always allows
' the change.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' Allow Collections to be edited as prior to .Net Framework 4.0
    ''' </summary>
    ''' <remarks>Show Add and Remove buttons for any Collection, of which is editable</remarks>
    Public NotInheritable Class CollectionRunTimeEdit
        Implements IWindowsFormsEditorService, IServiceProvider, ITypeDescriptorContext

        ''' <summary>
        ''' ShowEditor falls back to this size when the caller passes no size or Size.Empty.
        ''' </summary>
        Private Shared mDefaultSize As Size = New Size(802, 634)
        Private Shared mDefaultTitle As String = "Collection Editor"
        Private ReadOnly _service As IWin32Window
        Private ReadOnly _propvalue As Object
        Private ReadOnly _propdesc As PropertyDescriptor

        ''' <summary>
        ''' One value is shared by all instances and calls; until something is assigned through
        ''' DialogResult, it keeps the enum default, DialogResult.None.
        ''' </summary>
        Private Shared mDialogResult As DialogResult

        Public Shared Property DialogResult() As DialogResult
            Get
                Return mDialogResult
            End Get
            Set(ByVal value As DialogResult)
                mDialogResult = value
            End Set
        End Property

        ''' <summary>
        ''' Being private, instances come only from ShowEditor, which always passes Nothing for the
        ''' descriptor.
        ''' </summary>
        Private Sub New(ByVal owner As IWin32Window, ByVal propvalue As Object, ByVal propdesc As PropertyDescriptor)
            _service = owner
            _propvalue = propvalue
            _propdesc = propdesc
        End Sub

        Public Shared Function BaseNameFromType(ByVal type As Type) As String
            ' Type.Name omits the namespace, so System.Collections.ArrayList yields "ArrayList".
            Return BaseNameFromTypeName(type.Name)
        End Function

        Public Shared Function BaseNameFromTypeName(ByVal typeName As String) As String
            Return typeName
        End Function

        Public Shared Function ShowEditor(ByVal owner As IWin32Window,
         ByVal propValue As Object, ByVal collectionName As String,
         Optional ByVal text As String = "", Optional ByVal size As Size = Nothing,
         Optional ByVal itemType As Type = Nothing, Optional ByVal isReadOnly As Boolean = False) As DialogResult

            Debug.Assert(propValue IsNot Nothing)
            ' Comparing a Size with Nothing tests against Size.Empty, so both an omitted size and
            ' an explicit 0 x 0 become 802 x 634.
            size = If(size = Nothing, mDefaultSize, size)
            Dim value As New CollectionRunTimeEdit(owner, propValue, Nothing)

            If isReadOnly = False Then
                ' Looks up a public property named collectionName on the runtime type of
                ' propValue; Debug.Assert acts only in debug builds, so elsewhere an unknown name
                ' passes silently.
                Dim info As PropertyInfo = propValue.GetType().GetProperty(collectionName)
                Debug.Assert(info IsNot Nothing)
                Return mDialogResult
            Else
                ' Nothing converts to DialogResult.None for this enum return type.
                Return Nothing
            End If
        End Function

        Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            ' Only a request for this exact class passes the assertion, yet the instance itself is
            ' returned whatever type is asked for.
            Debug.Assert(serviceType Is Me.GetType())
            Return Me
        End Function

        Public Function ShowDialog(ByVal editor As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
            Return mDialogResult
        End Function

        Private ReadOnly Property Container() As IContainer Implements ITypeDescriptorContext.Container
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Instance() As Object Implements ITypeDescriptorContext.Instance
            Get
                ' The object handed to ShowEditor, exposed as the context instance.
                Return _propvalue
            End Get
        End Property

        Private Sub OnComponentChanged() Implements ITypeDescriptorContext.OnComponentChanged
            Exit Sub
        End Sub

        Private Function OnComponentChanging() As Boolean Implements ITypeDescriptorContext.OnComponentChanging
            ' Returning True lets any pending change proceed.
            Return True
        End Function

        Private ReadOnly Property PropertyDescriptor() As PropertyDescriptor Implements ITypeDescriptorContext.PropertyDescriptor
            Get
                ' Always Nothing for instances made by ShowEditor.
                Return _propdesc
            End Get
        End Property

        Public Sub CloseDropDown() Implements IWindowsFormsEditorService.CloseDropDown
            Exit Sub
        End Sub

        Public Sub DropDownControl(ByVal control As Control) Implements IWindowsFormsEditorService.DropDownControl
            Exit Sub
        End Sub

    End Class
End Namespace
