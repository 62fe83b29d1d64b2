' Serializable publish target that extends DataHTMLBuilderWrite with a combinable set of output
' formats and a last-published timestamp. PublishFilePropertiesConverter converts it for property
' grids. The constructors pass an optional string or Uri straight to the base class. CopyItem
' clones through the base class's ShallowClone and then assigns the two properties declared here.
Option Strict On

<Serializable(), System.ComponentModel.TypeConverter(GetType(PublishFilePropertiesConverter))> Public Class PublishFile
    Inherits DataHTMLBuilderWrite

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Uri As String)
        MyBase.New(Uri)
    End Sub

    Public Sub New(ByVal Uri As Uri)
        MyBase.new(Uri)
    End Sub

    ''' <summary>
    ''' Values are powers of two so formats combine bitwise, for example HTML Or PDF gives 3; None
    ''' is 0.
    ''' </summary>
    <Flags()> Public Enum PublishTypes
        None = 0
        HTML = 1
        PDF = 2
        DocX = 4
        [Text] = 8
    End Enum

    ''' <summary>
    ''' Defaults to HTML. FlagEnumUIEditor edits it, and RefreshProperties.All makes the grid reread
    ''' every property after a change.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor)), _
     System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All), _
     System.ComponentModel.Description("The Publish Type for Publishing Content to the Web as HTML, PDF, DocX or Text."), System.ComponentModel.DisplayName("Type"), _
     System.ComponentModel.Category("Publish")> Public Property Type() As PublishTypes = PublishTypes.HTML

    <System.ComponentModel.Description("The Date and Time the Content was Last Published."), _
     System.ComponentModel.Category("Publish"), _
     System.ComponentModel.ReadOnly(True), System.ComponentModel.DisplayName("Last Date")> _
    Public Overridable Property LastDate As DateTime

    Public Function CopyItem() As PublishFile
        Dim NewPublishFile As PublishFile = DirectCast(Me.ShallowClone(), PublishFile)
        With NewPublishFile
            ' Type and LastDate are assigned after the clone, so the copy holds them whatever
            ' ShallowClone itself copies.
            .Type = Me.Type
            .LastDate = Me.LastDate
        End With
        Return NewPublishFile
    End Function

End Class
