Imports System.ComponentModel

''' <summary>
''' The canvas grid: its spacing in pixels, whether it shows, whether new points snap to it, and
''' whether it is printed.
''' </summary>
<Serializable(), TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Grid
    Inherits Element

    ''' <summary>
    ''' Backs Enabled, and is also the only state ToString reports.
    ''' </summary>
    Private m_Enabled As Boolean
    ''' <summary>
    ''' Grid spacing starts at 10 pixels; the Size setter keeps it at 1 or more.
    ''' </summary>
    Private m_Size As Integer = 10
    Private m_Snap As Boolean
    Private m_Print As Boolean

    <Category("Grid"), Description("Show the Grid on the Canvas.")> _
    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
            ' Every setter calls OnChanged, even when the new value equals the old one.
            OnChanged()
        End Set
    End Property

    <Category("Grid"), Description("The Grid Spacing in Pixels.")> _
    Public Property Size() As Integer
        Get
            Return m_Size
        End Get
        Set(ByVal value As Integer)
            ' Values below one are clamped rather than rejected, so 0 or -5 are stored as 1.
            If value < 1 Then value = 1
            m_Size = value
            OnChanged()
        End Set
    End Property

    <Category("Grid"), Description("Snap Shapes to the Grid.")> _
    Public Property Snap() As Boolean
        Get
            Return m_Snap
        End Get
        Set(ByVal value As Boolean)
            m_Snap = value
            OnChanged()
        End Set
    End Property

    <Category("Grid"), Description("Print the Grid with the Canvas.")> _
    Public Property Print() As Boolean
        Get
            Return m_Print
        End Get
        Set(ByVal value As Boolean)
            m_Print = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' The object's one-line text is just the Enabled flag, "True" or "False", not the spacing or
    ''' the other settings.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_Enabled.ToString()
    End Function

End Class
