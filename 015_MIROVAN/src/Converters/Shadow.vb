' Lets a shape shadow be edited in a property grid as an expandable object and persisted as one
' comma-separated string. ShadowConverter splits a four-part string into a new Shadow and joins a
' Shadow back into a string, using the same field order both ways. Shadow stores its color twice,
' as a Color for drawing and as an HTML string for serialization. Setting either form updates the
' other.
Imports MIROVAN
Imports System.ComponentModel
Imports MIROVAN.DataReportEngine
Namespace Global.Converters
    Friend Class ShadowConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' Returns True for every source type; in ConvertFrom, anything that is not a four-part
        ''' string is handed to the base converter.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinType As Type) As Boolean
            Return True
        End Function
        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            Dim v As Shadow
            Dim arr As String()

            ' Expects "Enabled,Color,Position,Width", the order ConvertTo writes. For
            ' "True,#808080,1,4" the result is an enabled Shadow with that color, position 1 and
            ' width 4. Any other field count goes to the base converter, and a field that
            ' Boolean.Parse or Int32.Parse rejects throws FormatException.
            If (TypeOf (value) Is String) AndAlso value IsNot Nothing Then
                arr = CType(value, String).Split(",".ToCharArray)
                If arr.Length = 4 Then
                    v = New Shadow()
                    v.Enabled = Boolean.Parse(arr(0).Trim)
                    v.ColorString = arr(1).Trim
                    ' The parsed Int32 is converted to ShadowPositions on assignment, with no
                    ' check against the enum's defined values.
                    v.Postion = Int32.Parse(arr(2).Trim)
                    v.Width = Int32.Parse(arr(3).Trim)

                    Return v

                End If
            End If
            Return MyBase.ConvertFrom(context, culture, value)
        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinType As Type) As Object

            ' Only a Shadow-to-String request is handled here. Enabled.ToString yields "True" or
            ' "False", which Boolean.Parse in ConvertFrom reads back.
            If TypeOf (value) Is Shadow AndAlso destinType Is GetType(String) Then
                With CType(value, Shadow)
                    Return .Enabled.ToString + "," + _
                           .ColorString + "," + _
                           CInt(.Postion).ToString + "," + _
                           CInt(.Width).ToString
                End With
            End If
            Return MyBase.ConvertTo(context, culture, value, destinType)

        End Function
    End Class
End Namespace

Namespace DataReportEngine

    ''' <summary>
    ''' This attribute is what routes designer string conversion for Shadow through ShadowConverter.
    ''' </summary>
    <Serializable(), System.ComponentModel.TypeConverter(GetType(Converters.ShadowConverter))> _
    Public Class Shadow
        Inherits BaseProperties

#Region "Private Parts"
        ''' <summary>
        ''' _Color and _BrushColor hold one color in two forms, and each color setter below writes
        ''' both of them.
        ''' </summary>
        Private _Color As String
        Private _Width As Integer
        Private _BrushColor As System.Drawing.Color
        Private _Postion As ShadowPositions

#End Region

#Region "Events"
        Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

#End Region

#Region "Constructors"

        ''' <summary>
        ''' A new shadow is disabled with width 5, which matches the Width DefaultValue, so the
        ''' designer does not persist an unchanged width. The color fields stay unset.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            MyBase.Enabled = False
            Me.Width = 5
        End Sub

        ''' <summary>
        ''' The Short width widens to Integer on assignment.
        ''' </summary>
        Public Sub New(ByVal ShadowColor As System.Drawing.Color, ByVal Position As ShadowPositions, ByVal ShadowWidth As Short)
            MyBase.New()
            MyBase.Enabled = True
            Me.Color = ShadowColor
            Me.Postion = Position
            Me.Width = ShadowWidth
        End Sub

        Public Sub New(ByVal Visible As Boolean, ByVal ShadowColor As System.Drawing.Color, ByVal Position As ShadowPositions, ByVal ShadowWidth As Short)
            MyBase.New()
            MyBase.Enabled = Visible
            Me.Color = ShadowColor
            Me.Postion = Position
            Me.Width = ShadowWidth
        End Sub

#End Region

#Region "Properties"

        <DefaultValue(5), NotifyParentProperty(True), _
             Description("The Border Width for Shape Shadow."), Browsable(True)> _
        Public Property Width As Integer
            Get
                Return _Width
            End Get
            Set(ByVal value As Integer)
                _Width = value
            End Set
        End Property

        ''' <summary>
        ''' Color is excluded from XML serialization, and ColorString carries the value instead.
        ''' GetHTMLColorString keeps only red, green and blue, so alpha does not survive a trip
        ''' through ColorString: a half-transparent red comes back opaque.
        ''' </summary>
        <NotifyParentProperty(True), System.Xml.Serialization.XmlIgnore(), _
             Description("The Color for the Shape Shadow."), Browsable(True)> _
        Public Property Color As System.Drawing.Color
            Get
                Return _BrushColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _Color = EnhShape.GetHTMLColorString(value)
                _BrushColor = value
            End Set
        End Property

        <Browsable(False)>
        Public Property ColorString As String
            Get
                Return _Color
            End Get
            Set(ByVal value As String)
                _Color = value
                ' ColorTranslator.FromHtml accepts "#RRGGBB" and named colors and throws on a
                ' string it cannot parse.
                _BrushColor = ColorTranslator.FromHtml(value)
            End Set
        End Property

        <DefaultValue(0), Browsable(True), NotifyParentProperty(True), _
             Description("The Shape Shadow position.")> _
        Public Property Postion As ShadowPositions
            Get
                Return _Postion
            End Get
            Set(ByVal value As ShadowPositions)
                _Postion = value
            End Set
        End Property

#End Region

    End Class
End Namespace
