Imports System.ComponentModel

Namespace DataReportEngine

''' <summary>
''' The Report Back Colour: the background colour of a report item, beside ReportForeColour.
''' ReportColour adds the fore colour to it; ReportBackground uses it for the page background.
''' </summary>
<Serializable()> <TypeConverter(GetType(ReportForeColourPropertiesConverter))> Public Class ReportBackColour
Inherits ReportBase

    Private mBackColor As Color = Color.Empty

    Sub New()
    End Sub

    Sub New(ByVal e As Color)
        Me.BackColor = e
    End Sub

    ''' <summary>
    ''' The colour as HTML text (#RRGGBB or a colour name); BackColor is XmlIgnore, so this is the
    ''' form written to XML.
    ''' </summary>
    <Browsable(False)> Public Property HTMLBackColor As String
        Get
            If mBackColor.IsEmpty Then Return ""
            Return ColorTranslator.ToHtml(mBackColor)
        End Get
        Set(value As String)
            If String.IsNullOrEmpty(value) Then mBackColor = Color.Empty Else mBackColor = ColorTranslator.FromHtml(value)
        End Set
    End Property

    <Xml.Serialization.XmlIgnore()>
    <DisplayName("Back Color"), Category("Report Color")>
    <Description("The Report Back Color.")>
    Public Overridable Property BackColor() As Color
        Get
            Return mBackColor
        End Get
        Set(value As Color)
            mBackColor = value
        End Set
    End Property

    <Browsable(False)> <Xml.Serialization.XmlIgnore()> Public ReadOnly Property HasBackColor As Boolean
        Get
            Return Not mBackColor.IsEmpty
        End Get
    End Property

    ''' <summary>
    ''' Afterwards HasBackColor is False.
    ''' </summary>
    Public Overridable Sub Clear()
        mBackColor = Color.Empty
    End Sub

End Class

''' <summary>
''' The Report Background: the back colour of the report page or output.
''' </summary>
<Serializable()> <TypeConverter(GetType(ReportBackgroundPropertiesConverter))> Public Class ReportBackground
Inherits ReportBackColour

    Sub New()
    End Sub

End Class

Public Class ReportBackgroundPropertiesConverter
    Inherits ReportForeColourPropertiesConverter
End Class

End Namespace
