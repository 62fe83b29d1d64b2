' Holds a shape's shear factors, an enable flag and the MatrixOrder for applying them, and raises
' OnChanged on every property set. The expandable converter shows it as a foldable group in a
' property grid, with ToString's Enabled text as the collapsed caption. IsEmpty looks only at the
' two factors, so a disabled shear with nonzero factors still counts as non-empty.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Xml.Serialization
<Serializable()> _
<TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Shear
    Inherits Element
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Enabled stays False and Order keeps its default, Prepend, until they are set.
    ''' </summary>
    Public Sub New(ByVal X As Single, ByVal Y As Single)
        m_X = X
        m_Y = Y
    End Sub
    Private m_Enabled As Boolean
    <DisplayName("Enabled")> _
            <Description("Enable the Shape Shear.")> _
    <Category("Shear")> _
    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
            OnChanged()
        End Set
    End Property
    Private m_X As Single
    <Category("Shear")> _
    <DisplayName("X")> _
    <Description("The Shear X of the Shape.")> _
     <RefreshProperties(RefreshProperties.All)> _
    Public Property X() As Single
        Get
            Return m_X
        End Get
        Set(ByVal value As Single)
            m_X = value
            OnChanged()
        End Set
    End Property
    Private m_Y As Single
    <Category("Shear")> _
    <Description("The Shear Y of the Shape.")> _
    <DisplayName("Y")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Y() As Single
        Get
            Return m_Y
        End Get
        Set(ByVal value As Single)
            m_Y = value
            OnChanged()
        End Set
    End Property
    Private m_Order As MatrixOrder
    <Category("Shear")> _
    <DisplayName("Order")> _
     <RefreshProperties(RefreshProperties.All)> _
     <Description("The Shear Order of the Shape.")> _
    Public Property Order() As MatrixOrder
        Get
            Return m_Order
        End Get
        Set(ByVal value As MatrixOrder)
            m_Order = value
            OnChanged()
        End Set
    End Property
    <Browsable(False)> _
    <XmlIgnore()> _
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            ' True only when both factors are zero; Enabled and Order are ignored.
            If m_X = 0 AndAlso m_Y = 0 _
                Then Return True Else Return False
        End Get
    End Property
    
    ''' <summary>
    ''' Copies through the public setters, so the new object fires OnChanged once per property while
    ''' it is filled.
    ''' </summary>
    Public Function Copy() As Shear
        Dim obj As New Shear()
        With obj
            .Enabled = Enabled
            .X = X
            .Y = Y
            .Order = Order
        End With
        Return obj
    End Function
    Public Overrides Function ToString() As String
        Return Enabled.ToString()
    End Function
End Class
