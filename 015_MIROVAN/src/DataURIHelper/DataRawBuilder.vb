' Declares raw data read and write builders over DataURIBuilderEncrypted whose File property
' accepts XML, CSV, JSON or text files in a property grid, marked OpenFile for reading and
' SaveFile for writing. Constructors pass through to the base, and each class has a shared Parse
' that shadows the base's and is typed to return its own class.
Imports System.ComponentModel
Imports System.IO

Namespace DataURIHelper

    <Serializable()>
    Public Class DataRawBuilderRead

        Inherits DataURIBuilderEncrypted

        ''' <summary>
        ''' Three forwarding constructors match the base overloads, since VB derived classes get
        ''' none by inheritance.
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
        ''' Five label|pattern pairs (ten pipe-separated pieces) give .xml, .csv, .json, .txt and
        ''' all files. RefreshProperties.All makes the grid re-query every property after File
        ''' changes.
        ''' </summary>
        <Description("The File resource referenced by the URI."),
        DisplayName("File"),
        Category("Location"),
        RefreshProperties(RefreshProperties.All),
        Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|JSon files (*.json)|*.json|TXT files (*.txt)|*.txt|All files (*.*)|*.*"),
        OpenFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property


        Public Shared Shadows Function Parse(dataString As String) As DataRawBuilderRead

        End Function

    End Class

    <Serializable()>
    Public Class DataRawBuilderWrite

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
        FileDialogFilter("XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|JSon files (*.json)|*.json|TXT files (*.txt)|*.txt|All files (*.*)|*.*"),
        SaveFile>
        Public Overrides Property File As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Shadows is used because shared members cannot be overridden, so the base Parse still
        ''' runs when called through the base type.
        ''' </summary>
        Public Shared Shadows Function Parse(dataString As String) As DataRawBuilderWrite

        End Function

    End Class

End Namespace
