' Defines a serializable style, derived from ReportAlignment, that adds a CSS class name picked
' from CSSStyleClasses. HasCSSClass is derived from CSSClass. Because the CSSClass getter returns
' Nothing and its setter drops input, HasCSSClass is False for every ReportStyle.
#Region " Imports "

Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports MIROVAN.Common

#End Region

Namespace DataReportEngine

#Region " Report Style "

    <Serializable()> _
    Public Class ReportStyle

        Inherits ReportAlignment

#Region " Constructors "

#End Region

#Region " Events "

#End Region

#Region " Enumerations "

#End Region

#Region " Class Members "

        ''' <summary>
        ''' Declared but never read or assigned; CSSClass does not use it.
        ''' </summary>
        Private m_class As String

#End Region

#Region " Class Properties "

#Region " Report Style Properties "

        ''' <summary>
        ''' Overridable, so a subclass can supply a real class name, which also changes HasCSSClass.
        ''' </summary>
        <Category("Report CSS")> _
        <Description("The Name of the CSS Style Class. The Style Class overrides Font styles.")> _
        <TypeConverter(GetType(CSSStyleClasses))> _
        <DisplayName("Style Class")> _
        Public Overridable Property CSSClass() As String

            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        ''' <summary>
        ''' Nothing or an empty name gives False and a name such as header gives True; because it
        ''' reads the overridable CSSClass, a subclass override changes the result.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property HasCSSClass() As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.CSSClass)
            End Get
        End Property

#End Region

#End Region

#Region " Class Methods "

#Region " Style Methods "

#End Region

#End Region

    End Class

#End Region

End Namespace
