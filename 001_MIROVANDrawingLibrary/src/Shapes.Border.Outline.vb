' A Border that also carries a Behind flag, shown in a property grid as an expandable object. The
' Copy function builds a new Outline from Enabled, a copy of Gradient and Behind. The Copy sub
' instead fills this instance from another one, through Border's Copy, and then takes Behind.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports System.ComponentModel
Imports System.Drawing.Design

<System.Serializable()> _
<TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Outline
    Inherits Border


#Region " MyClass New, Copy, Dispose "

    Sub New()
    End Sub

    Sub New(ByVal Enabled As Boolean)
        MyBase.new(Enabled)
    End Sub

#End Region


#Region " MyClass Properties, Methods and Functions "


    Private m_Behind As Boolean

    <DisplayName("Behind")> _
    <Category("Outline")> _
   <System.ComponentModel.Description("Enable Drawing the Outline Behind the Shape.")> _
    Public Property Behind() As Boolean
        Get
            Return m_Behind
        End Get
        Set(ByVal Value As Boolean)
            m_Behind = Value
            ' OnChanged is raised on every set, even when the value does not change.
            OnChanged()
        End Set
    End Property

    Public Shadows Function Copy() As Outline
        Dim o As Outline = New Outline()
        With o
            .Enabled = Enabled
            .Gradient = Gradient.Copy()
            .Behind = Behind
        End With
        Return o
    End Function

    Public Shadows Sub Copy(ByVal Outline As Outline)
        MyBase.Copy(Outline)
        With Outline
            ' The field is written directly, so unlike the Behind setter this raises no OnChanged.
            m_Behind = .Behind
        End With
    End Sub

    Public Overrides Function ToString() As String
        ' The collapsed grid row shows only "True" or "False".
        Return Enabled.ToString()
    End Function

#End Region

End Class
