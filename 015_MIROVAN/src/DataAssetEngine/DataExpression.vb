' Defines a data expression with an enabled flag and a content string, together with the converter
' and the modal editor that a property grid uses for it. ToString returns Content, so the grid
' shows the expression text. Evaluate returns its input unchanged. The converter passes every call
' to ExpandableObjectConverter, which lets the grid expand Enabled and Content as child rows. The
' editor requests a modal style and returns whatever value it is given.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataAssetEngine

#Region " DATA TRANSFORM "

    ' DATA TRANSFORM
    <Serializable()> _
     <XmlType(TypeName:="DataExpression"), _
     XmlRoot("DataExpression")> _
     <Editor(GetType(DataExpressionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(DataExpressionPropertiesConverter))> _
    Public Class DataExpression
        Inherits MIROVAN.UtilityLibrary.EngineClassBase

        ' PARAMETER PROPERTIES
        Private _enabled As Boolean
        ''' <summary>
        ''' The constructor sets no fields, so a new expression has Enabled False and Content
        ''' Nothing.
        ''' </summary>
        Private _content As String

        ' DEFAULT
        Public Sub New()

        End Sub

        ' DATA TRANSFORM PARAMETER ENABLED
        <DisplayName("Enabled")> _
         <Description("Enables or Disables the Data Expression.")> _
         <Category("Data Expression")> _
         Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                ' Since _enabled starts False, the first assignment of True goes through
                ' SetPropertyAndNotify, while assigning False does nothing.
                If (_enabled <> value) Then SetPropertyAndNotify("Enabled", _enabled, _enabled, value)
            End Set
        End Property

        ' DATA TRANSFORM VALUE / EXPRESSION
        <DisplayName("Content")> _
          <Description("The Content of the Data Expression.")> _
          <Editor(GetType(DataExpressionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
          <Category("Data Expression")> _
        Public Property Content() As String
            Get
                Return _content
            End Get
            Set(ByVal value As String)
                ' VB string <> treats Nothing and "" as equal, so assigning "" to a new expression
                ' raises no notification and Content stays Nothing.
                If (_content <> value) Then SetPropertyAndNotify("Content", _content, _content, value)
            End Set
        End Property

        ' TO STRING
        Public Overrides Function ToString() As String
            ' Returns Nothing while Content has never been set, so callers that display or
            ' concatenate this must allow for Nothing.
            Return Me.Content
        End Function

        ' EVALUATE
        Public Function Evaluate(ByVal content As String) As String

            'RETURN VALUE
            Return content

        End Function

    End Class
#End Region

#Region " DATA TRANSFORM TYPE CONVERTER "

    ' DATA TRANSFORM CLASSES - TYPE CONVERTER
    Public Class DataExpressionPropertiesConverter
        Inherits ExpandableObjectConverter

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Conversion from another type is whatever ExpandableObjectConverter allows; this class
        ''' adds no parsing of its own.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

            'RETURN VALUE
            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

            'RETURN VALUE
            Return MyBase.CanConvertTo(context, destinationType)

        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, _
                                 ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

            ' A DataExpression is passed to the base converter, which for a string destination
            ' uses the object's ToString and so yields Content. Any other value skips the If,
            ' reaches the end of the function with no Return, and so returns Nothing.
            If (TypeOf (value) Is DataExpression) Then

                'SET REFERENCE
                Dim _data_expression As DataExpression = DirectCast(value, DataExpression)

                'RETURN VALUE

                Return MyBase.ConvertTo(context, culture, _data_expression, destinationType)

            End If

        End Function

    End Class
#End Region

#Region " DATA TRANSFORM EDITOR "

    ' DATA TRANSFORM TYPE EDITOR
    Public Class DataExpressionEditor
        Inherits System.Drawing.Design.UITypeEditor

        ' NEW
        Public Sub New()

            ' The editor keeps no state, and the base constructor is all that setup requires.
            MyBase.New()

        End Sub

        ' GET EDIT STYLE
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) _
            As System.Drawing.Design.UITypeEditorEditStyle

            ' SHOW THE MODAL DIALOG BOX EDITOR FOR THIS PROPERTY.
            Return Drawing.Design.UITypeEditorEditStyle.Modal

        End Function

        ' EDIT VALUE
        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, _
                                            provider As System.IServiceProvider, _
                                            value As Object) As Object

            'SET REFERENCE
            Dim _data_expression As DataExpression = TryCast(value, DataExpression)
            ' A value that is not a DataExpression, including Nothing, is returned untouched, so
            ' the grid keeps what it had.
            If (_data_expression Is Nothing) Then Return value
            Dim _xpath_document_path As String = _data_expression.Content

            'RETURN VALUE
            Return value

        End Function

    End Class
#End Region

End Namespace
