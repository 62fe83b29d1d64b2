' Describes a report item's border as a width, a web border style and a colour, shown in a
' property grid under "Border" and persisted with XmlSerializer. The colour stays out of XML
' directly. It round-trips instead as an HTML colour string through HTMLColor, which reads and
' writes the same backing field as Color. HasBorder and HasStyle derive yes/no checks from width
' and style. ReportBorderPropertiesConverter lets the grid expand the border into its
' sub-properties.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN.DrawingLibrary
Imports System.Drawing.Design
Imports System.Drawing

Namespace DataReportEngine
    <Serializable(), _
    TypeConverter(GetType(ReportBorderPropertiesConverter))> _
    Public Class ReportBorder
        Private _Width As Integer
        Private _StyleString As String
        Private _Style As System.Web.UI.WebControls.BorderStyle
        Private _Color As Color

#Region "Methods"

        ''' <summary>
        ''' Hidden from the grid but still serialized, since it is public read/write without
        ''' XmlIgnore. It converts through ColorTranslator, so Color.Red is written as "Red" and
        ''' "#FF0000" sets the colour from its RGB parts.
        ''' </summary>
        <Browsable(False)> _
        Public Property HTMLColor As String
            Get
                Return ColorTranslator.ToHtml(_Color)
            End Get
            Set(ByVal value As String)
                _Color = ColorTranslator.FromHtml(value)
            End Set
        End Property

        Public Function GetStyle() As String
        End Function


        Public Overridable Sub Clear()

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' RefreshProperties.All on each border property makes the grid re-read every property
        ''' after an edit.
        ''' </summary>
        <Category("Border"), _
        DisplayName("Border Style"), _
        Description("The Report Border Style."), _
        RefreshProperties(RefreshProperties.All)> _
        Public Property Style As System.Web.UI.WebControls.BorderStyle
            Get
                Return _Style
            End Get
            Set(ByVal value As System.Web.UI.WebControls.BorderStyle)
                _Style = value
            End Set
        End Property

        ''' <summary>
        ''' There is no range check: a zero or negative width is stored as given and makes HasBorder
        ''' False.
        ''' </summary>
        <Category("Border"), _
         DisplayName("Border Width"), _
         Description("The Report Border Width."), _
         RefreshProperties(RefreshProperties.All)> _
        Public Property Width As Integer
            Get
                Return _Width
            End Get
            Set(ByVal value As Integer)
                _Width = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps Color out of XML, and HTMLColor carries the same value instead.
        ''' </summary>
        <Category("Border"), _
        DisplayName("Border Color"), _
        Description("The Report Border Color."), _
        RefreshProperties(RefreshProperties.All), _
        XmlIgnore()> _
        Public Property Color As Color
            Get
                Return _Color
            End Get
            Set(ByVal value As Color)
                _Color = value
            End Set
        End Property

        <XmlIgnore(), _
        Browsable(False)> _
        Public ReadOnly Property HasBorder As Boolean
            Get
                Return _Width > 0
            End Get
        End Property

        <XmlIgnore(), _
         Browsable(False)> _
        Public ReadOnly Property HasStyle As Boolean
            Get
                ' NotSet is the enum's default value, so a new border reports no style until Style
                ' is assigned.
                Return _Style <> System.Web.UI.WebControls.BorderStyle.NotSet
            End Get
        End Property

#End Region

    End Class


    ''' <summary>
    ''' ExpandableObjectConverter lets the grid show Style, Width and Color as child rows of the
    ''' border.
    ''' </summary>
    Public Class ReportBorderPropertiesConverter : Inherits ExpandableObjectConverter

        ''' <summary>
        ''' Reports only the source types the base converter supports. ConvertFrom is not overridden here, so the
        ''' base converter does the actual work.
        ''' </summary>
        Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            ' Claims that every destination type is supported, whatever the context.
            Return True
        End Function

        Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, _
                          ByVal value As Object, ByVal destinationType As System.Type) As Object

        End Function

    End Class
End Namespace
