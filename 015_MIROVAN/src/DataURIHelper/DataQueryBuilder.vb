' Declares query read and write builders over DataURIBuilderEncrypted whose File property offers
' .sql and .xq files in a property grid, marked OpenFile for the read class and SaveFile for the
' write class. Constructors forward unchanged to the base, and each class has a shared Parse that
' shadows the base's and is typed to its own class.
Imports System.ComponentModel

Namespace DataURIHelper

    ''' <summary>
    ''' Serializing an instance also needs the base type to be serializable.
    ''' </summary>
    <Serializable()>
    Public Class DataQueryBuilderRead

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

        ''' <summary>
        ''' The filter lists .sql, .xq, then all files, as three pipe-separated label|pattern pairs.
        ''' </summary>
        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("SQL files (*.sql)|*.sql|XQ files (*.xq)|*.xq|All files (*.*)|*.*"),
        OpenFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        Public Shared Shadows Function Parse(dataString As String) As DataQueryBuilderRead

        End Function

    End Class

    <Serializable()>
    Public Class DataQueryBuilderWrite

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
        FileDialogFilter("SQL files (*.sql)|*.sql|XQ files (*.xq)|*.xq|All files (*.*)|*.*"),
        SaveFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Shared methods cannot be overridden, so Shadows is how this class gives Parse its own
        ''' return type.
        ''' </summary>
        Public Shared Shadows Function Parse(dataString As String) As DataQueryBuilderWrite

        End Function

    End Class

End Namespace
