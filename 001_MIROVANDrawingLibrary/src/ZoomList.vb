' A type converter that offers a fixed drop-down list of zoom factors for a Single property. Typed
' values are still accepted, because GetStandardValuesExclusive returns False. The factors are
' kept in a shared array that LoadList fills, and GetStandardValues refills it on every call.
' Values and HasValues expose that array to other code, which sees Nothing until LoadList has run
' at least once.
Imports System.ComponentModel
Imports System.Xml.Serialization

Public Class ZoomList
    Inherits SingleConverter
    Private Shared m_Values() As Single
    <XmlIgnore()>
    Public Shared ReadOnly Property Values() As Single()
        Get
            Return m_Values
        End Get
    End Property
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        LoadList()
        Return New TypeConverter.StandardValuesCollection(m_Values)
    End Function
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function
    Public Shared Function HasValues() As Boolean
        If Not m_Values Is Nothing AndAlso m_Values.Length > 0 Then Return True
        Return False
    End Function
    Public Shared Sub LoadList()
        If Not m_Values Is Nothing AndAlso m_Values.Length > 0 Then m_Values = Nothing
        ' ReDim with an upper bound of 8 gives nine entries, rising from 0.1 to 5.0.
        ReDim m_Values(8)
        m_Values(0) = 0.1F
        m_Values(1) = 0.25F
        m_Values(2) = 0.5F
        m_Values(3) = 0.75F
        m_Values(4) = 1.0F
        m_Values(5) = 1.25F
        m_Values(6) = 1.5F
        m_Values(7) = 2.0F
        m_Values(8) = 5.0F
    End Sub
End Class
