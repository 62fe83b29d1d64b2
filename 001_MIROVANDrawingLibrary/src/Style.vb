' Base appearance for drawn elements, holding an alpha from 0 to 255 and a pen colour. XmlInclude
' lets the TextStyle and ShapeStyle subclasses serialize through this type, and StyleEditor edits
' it in a property grid. XML serialization skips PenColor and carries the colour as PenColorString
' instead. FromArgb merges the alpha into the colour.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Xml.Serialization
<Serializable()> _
<XmlInclude(GetType(TextStyle))> _
<XmlInclude(GetType(ShapeStyle))> _
<Editor(GetType(StyleEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class Style
    Inherits Element

    Public Sub New()
        ' When the licence check fails, the constructor returns early, leaving Alpha at 0 and
        ' PenColor as Color.Empty.
        If Not License.CheckLicense() Then Return
        m_Alpha = 255
        m_PenColor = Color.Black
    End Sub
   
    Private m_Alpha As Integer
    <Description("Transparency")> _
              <Category("Appearance")> _
    Public Overridable Property Alpha() As Integer
        Get
            Return m_Alpha
        End Get
        Set(ByVal value As Integer)
            ' The value is clamped: 300 is stored as 255 and -5 as 0.
            If value < 0 Then
                m_Alpha = 0
            ElseIf value > 255 Then
                m_Alpha = 255
            Else
                m_Alpha = value
            End If

            OnChanged()
        End Set
    End Property
    Private m_PenColor As Color
    <Description("Pen Color")> _
          <DisplayName("Pen Color")> _
          <Category("Appearance")> _
                <XmlIgnore()> _
    Public Overridable Property PenColor() As Color
        Get
            Return m_PenColor
        End Get
        Set(ByVal value As Color)
            m_PenColor = value
            OnChanged()
        End Set
    End Property
    <Browsable(False)> _
     Public Property PenColorString() As String
        Get
            Return Util.GetHTMLColorString(m_PenColor)
        End Get
        Set(ByVal value As String)
            ' Unlike the PenColor setter, this one raises no OnChanged.
            m_PenColor = System.Drawing.ColorTranslator.FromHtml(value)
        End Set
    End Property
  
    Public Function FromArgb() As Color
        ' The stored alpha replaces the colour's own, so 128 with black yields half-transparent
        ' black.
        Dim NewAlpha As Integer = m_Alpha
        If NewAlpha < 0 Then NewAlpha = 0
        If NewAlpha > 255 Then NewAlpha = 255
        FromArgb = Color.FromArgb(NewAlpha, m_PenColor)
    End Function
    Protected Function FromArgb(ByVal color As Color, ByVal Alpha As Integer) As Color
        If Alpha < 0 Then Alpha = 0
        If Alpha > 255 Then Alpha = 255
        FromArgb = System.Drawing.Color.FromArgb(Alpha, color)
    End Function
   
    Public Function DeepCopy() As Style
        ' This is a shallow copy: value fields are duplicated, while reference fields would be
        ' shared with the original.
        Return CType(Me.MemberwiseClone, Style)
    End Function
End Class
