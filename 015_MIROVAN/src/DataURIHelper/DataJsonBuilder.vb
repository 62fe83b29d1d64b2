' Declares JSON read and write builders over DataURIBuilderEncrypted. Each forwards its three
' constructors to the base and exposes File to a property grid with a JSON/text filter, marked
' OpenFile for reading and SaveFile for writing. The read side adds a RemoveAttributes option in
' its own grid category and overrides the base's default, data-setting and parameter members. Its
' shared Parse and HasParams shadow the base versions by name.
Imports System.ComponentModel
Imports System.IO

Namespace DataURIHelper

    <Serializable()>
    Public Class DataJSonBuilderRead

        Inherits DataURIBuilderEncrypted

        ''' <summary>
        ''' Constructors are not inherited in VB, so the three base overloads are restated here.
        ''' </summary>
        Sub New()
            MyBase.New()
        End Sub

        Sub New(dataString As String)
            MyBase.New(dataString)
        End Sub

        Sub New(uri As Uri)
            MyBase.New(uri)
        End Sub

        ''' <summary>
        ''' Three label|pattern pairs split on pipes give .json, .txt and all files.
        ''' </summary>
        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("JSon files (*.json)|*.json|Text files (*.txt)|*.txt|All files (*.*)|*.*"),
        OpenFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        Private _removeAttributes As Boolean

        ''' <summary>
        ''' Appears in the grid as Remove under its own Attributes category, and
        ''' RefreshProperties.All has the grid re-read all properties after it is set.
        ''' </summary>
        <Category("Attributes"),
        DisplayName("Remove"),
        Description("The option to Remove the Data Type Attributes."),
        RefreshProperties(RefreshProperties.All)>
        Public Property RemoveAttributes As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Shared members cannot be overridden, so Shadows hides the base Parse by name. Which one
        ''' runs depends on the type named at the call.
        ''' </summary>
        Public Shared Shadows Function Parse(dataString As String) As DataJSonBuilderRead

        End Function

        Public Overrides Sub SetDefaults()

        End Sub

        Public Overrides Sub SetData(dataString As String)

        End Sub

        Public Overrides Function GetParameters() As String

        End Function

        Public Shared Shadows Function HasParams(dataString As String) As Boolean
            Return True
        End Function

    End Class

    <Serializable()>
    Public Class DataJSonBuilderWrite

        Inherits DataURIBuilderEncrypted

        Sub New()
            MyBase.New()
        End Sub

        Sub New(dataString As String)
            MyBase.New(dataString)
        End Sub

        Sub New(uri As Uri)
            MyBase.New(uri)
        End Sub

        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("JSon files (*.json)|*.json|Text files (*.txt)|*.txt|All files (*.*)|*.*"),
        SaveFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        Public Shared Shadows Function Parse(dataString As String) As DataJSonBuilderWrite

        End Function

    End Class

End Namespace
