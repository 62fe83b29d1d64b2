' Defines a report expression that adds an output Position to ReportExpressionItem. The
' TypeConverter attribute ties it to ReportExpressionPropertiesConverter, which derives from
' ExpandableObjectConverter, so the property grid shows an expression as a node that expands into
' its own properties. XmlRoot and XmlType fix the element and type name to ReportExpression in the
' XML.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Base Report Expression used to Hold an Expression
    ''' for any Reports Dynamically or Statically.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    <XmlRoot("ReportExpression"), XmlType(TypeName:="ReportExpression")>
    <TypeConverter(GetType(ReportExpressionPropertiesConverter))>
    Public Class ReportExpression
        Inherits ReportExpressionItem

#Region "Structures"


#End Region

#Region "Enumerators"


#End Region

#Region "Private Properties"

        Private menmPosition As ReportBaseExpression.ExpressionOutputs

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' RefreshProperties.All makes the grid re-read every property after Position changes. The
        ''' value is edited through FlagEnumUIEditor rather than a plain drop-down.
        ''' </summary>
        <Category("Report Expression"), RefreshProperties(RefreshProperties.All), Description("The Position of the Report Expression in the Output."), DisplayName("Position")>
        <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Position() As ReportBaseExpression.ExpressionOutputs
            Get
                Return menmPosition
            End Get
            Set(ByVal value As ReportBaseExpression.ExpressionOutputs)
                menmPosition = value
            End Set
        End Property

#End Region

#Region "Public Functions"


#End Region
    End Class

    ''' <summary>
    ''' Base Expression Converter for Exposing a Report Expression.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportExpressionPropertiesConverter
        Inherits ExpandableObjectConverter

        Public Overloads Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            ' The base TypeConverter rule accepts only InstanceDescriptor as a source. Typed text
            ' is therefore not converted back into an expression, and edits go through the
            ' expanded sub-properties.
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function


    End Class

End Namespace
