Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' How a clock element is painted: filled with a brush, or outlined with a pen of PenWidth.
''' </summary>
<Serializable(), TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class PaintAttributes

    ''' <summary>
    ''' Selects whether the element is drawn with a pen or a brush.
    ''' </summary>
    Private m_PaintObject As PaintObject
    ''' <summary>
    ''' Starts at 1, matching the DefaultValue attribute, so the designer treats 1 as the default.
    ''' </summary>
    Private m_PenWidth As Single = 1.0F

    ''' <summary>
    ''' The event field is not serialized, so subscribers are not carried along with a serialized
    ''' object.
    ''' </summary>
    <NonSerialized()> Public Event PropertyChanged As PropertyChangedEventHandler

    ''' <summary>
    ''' This overload leaves the pen width at its default of 1.
    ''' </summary>
    Public Sub New(ByVal paintObject As PaintObject)
        m_PaintObject = paintObject
    End Sub

    Public Sub New(ByVal paintObject As PaintObject, ByVal penWidth As Single)
        m_PaintObject = paintObject
        m_PenWidth = penWidth
    End Sub

    <Description("Indicates the paint object (Pen or Brush) for the element."), NotifyParentProperty(True)> _
    Public Property PaintObject() As PaintObject
        Get
            Return m_PaintObject
        End Get
        Set(ByVal value As PaintObject)
            ' PropertyChanged is raised only when the value actually changes; both setters follow
            ' this rule.
            If m_PaintObject <> value Then
                m_PaintObject = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("PaintObject"))
            End If
        End Set
    End Property

    <Description("Indicates the paint pen's width for the element."), NotifyParentProperty(True), DefaultValue(1.0F)> _
    Public Property PenWidth() As Single
        Get
            Return m_PenWidth
        End Get
        Set(ByVal value As Single)
            If m_PenWidth <> value Then
                m_PenWidth = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("PenWidth"))
            End If
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' The collapsed text of this object is just the paint object's name; the pen width is not
        ' shown.
        Return m_PaintObject.ToString()
    End Function

End Class

''' <summary>
''' Shows a fraction as a percentage in the property grid and reads one back: 0.65 is "65%",
''' and "65%" or "65" gives 0.65.
''' </summary>
Public Class PercentageConverter
    Inherits SingleConverter

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        ' Strings are accepted in addition to whatever SingleConverter already converts.
        Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            ' Blanks and a trailing percent sign are stripped, so " 65 % " becomes "65".
            Dim text As String = DirectCast(value, String).Trim().TrimEnd("%"c).Trim()
            ' Parses with the given culture or, if none is given, the current one, then divides by
            ' 100: "65" gives 0.65. Text that is not a number makes Single.Parse throw.
            Return CSng(Single.Parse(text, If(culture, CultureInfo.CurrentCulture)) / 100.0F)
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(String) AndAlso TypeOf value Is Single Then
            ' The stored fraction times 100, plus a percent sign: 0.65 shows as "65%".
            Return (CSng(value) * 100.0F).ToString(If(culture, CultureInfo.CurrentCulture)) & "%"
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
