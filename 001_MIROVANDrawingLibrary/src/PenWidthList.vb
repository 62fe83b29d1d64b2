' Supplies a fixed list of pen widths as the standard values of a Single property, so a property
' grid shows them in a drop-down while still accepting other typed values. GetStandardValues
' rebuilds the shared array through LoadList on every call, and Values and HasValues read that
' same shared array. Until LoadList has run once, the array is Nothing and HasValues returns
' False.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Design

Public Class PenWidthList
    Inherits SingleConverter


    Private Shared m_Values() As Single

    <Xml.Serialization.XmlIgnore()> _
    Public Shared ReadOnly Property Values() As Single()
        Get
            Return m_Values
        End Get
    End Property


    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        LoadList()
        Return New TypeConverter.StandardValuesCollection(m_Values)
    End Function

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' False makes the list a suggestion only, so a width such as 2.5 can still be typed in.
    ''' </summary>
    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

    Public Shared Function HasValues() As Boolean
        If Not m_Values Is Nothing AndAlso m_Values.Length > 0 Then Return True
        Return False
    End Function

    Public Shared Sub LoadList()
        If Not m_Values Is Nothing AndAlso m_Values.Length > 0 Then Array.Clear(m_Values, 0, m_Values.Length)
        ' ReDim with upper bound 12 gives 13 elements, indexes 0 to 12, without keeping any
        ' earlier contents.
        ReDim m_Values(12)
        m_Values(0) = 0.5F
        m_Values(1) = 1.0F
        m_Values(2) = 1.5F
        m_Values(3) = 2
        m_Values(4) = 3
        m_Values(5) = 4
        m_Values(6) = 5
        m_Values(7) = 6
        m_Values(8) = 7
        m_Values(9) = 8
        m_Values(10) = 9
        m_Values(11) = 10
        m_Values(12) = 20
    End Sub

End Class
