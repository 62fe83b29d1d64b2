' Holds blend factors and positions as an expandable, serializable property object for gradient
' brushes. IsEmpty reports when there is nothing to apply, a widening conversion turns it into a
' GDI+ Blend for the brushes, and toString shows the two array lengths in the property grid.
Imports System.ComponentModel

<Serializable(), TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
Public Class Blend

    Public Sub New()

    End Sub

    Private _Factors As Single()
    <Category("Blend"), _
DisplayName("Factors"), _
Description("The Factors of the Blend.")> _
    Public Property Factors() As Single()
        Get
            Return _Factors
        End Get
        Set(ByVal value As Single())
            _Factors = value
        End Set
    End Property

    Private _Positions As Single()
    <Category("Blend"), _
    Description("The Positions of the Blend."), _
    DisplayName("Positions")> _
    Public Property Positions() As Single()
        Get
            Return _Positions
        End Get
        Set(ByVal value As Single())
            _Positions = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this computed value out of XML output, so only the two arrays are stored.
    ''' </summary>
    <Browsable(False), _
    System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            ' Empty when either array is Nothing or both have length zero. Factors {} with
            ' Positions {0.5} is not empty.
            If Not Factors Is Nothing AndAlso Not Positions Is Nothing Then
                If Factors.Length = 0 AndAlso Positions.Length = 0 Then Return True
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gives the two counts, for example "3,3" for three factors and three positions. A Nothing
    ''' array counts as 0.
    ''' </summary>
    ''' <summary>
    ''' The GDI+ blend with the same factors and positions, for the brushes.
    ''' </summary>
    Public Shared Widening Operator CType(ByVal value As Blend) As Drawing2D.Blend
        ' The arrays are passed by reference, not copied. A Nothing Blend throws
        ' NullReferenceException here.
        Dim b As New Drawing2D.Blend
        b.Factors = value.Factors
        b.Positions = value.Positions
        Return b
    End Operator

    Public Overrides Function toString() As String
        ' Counts are shown as factors then positions, with 0 for a missing array. For example,
        ' factors only, of length 4, gives "4,0".
        If Not Factors Is Nothing AndAlso Not Positions Is Nothing Then
            Return Factors.Length & "," & Positions.Count
        ElseIf Not Factors Is Nothing Then
            Return Factors.Length & ",0"
        ElseIf Not Positions Is Nothing Then
            Return "0," & Positions.Count
        Else
            Return "0,0"
        End If
    End Function

End Class
