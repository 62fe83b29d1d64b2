' Declares Python script read and write builders over DataURIBuilderEncrypted that forward
' construction to the base and expose File to a property grid filtered to .py files. The read
' class marks File with OpenFile and the write class with SaveFile. Each class also declares a
' shared Parse that shadows the base one and is typed to return its own class.
Imports System.ComponentModel
Imports System.IO

Namespace DataURIHelper

    <Serializable()>
    Public Class DataPythonBuilderRead

        Inherits DataURIBuilderEncrypted

        ''' <summary>
        ''' Restates the three base constructors, since VB derived classes do not inherit them.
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
        ''' Two label|pattern pairs: .py files and all files.
        ''' </summary>
        <Description("The File resource referenced by the URI."),
         DisplayName("File"),
         Category("Location"),
         RefreshProperties(RefreshProperties.All),
         Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
         FileDialogFilter("PY files (*.py)|*.py|All files (*.*)|*.*"),
         OpenFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        Public Shared Shadows Function Parse(dataString As String) As DataPythonBuilderRead

        End Function

    End Class

    <Serializable()>
    Public Class DataPythonBuilderWrite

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
        FileDialogFilter("PY files (*.py)|*.py|All files (*.*)|*.*"),
        SaveFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Called through DataPythonBuilderWrite, this Parse is chosen over the base's because
        ''' Shadows hides by name.
        ''' </summary>
        Public Shared Shadows Function Parse(dataString As String) As DataPythonBuilderWrite

        End Function

    End Class

End Namespace
