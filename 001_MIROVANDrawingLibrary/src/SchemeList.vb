Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web

''' <summary>
''' Supplies a drop-down list of scheme names for string properties in a property grid, while still
''' allowing typed text.
''' </summary>
Public Class SchemeList
    Inherits StringConverter

    ''' <summary>
    ''' Shared, so replacing it through Items changes the list for every property that uses this
    ''' converter.
    ''' </summary>
    Private Shared m_Items() As String = {"file", "http", "https", "ftp"}

    <XmlIgnore()> _
    Public Shared Property Items() As String()
        Get
            Return m_Items
        End Get
        Set(ByVal value As String())
            m_Items = value
        End Set
    End Property

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(m_Items)
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported

    ''' <summary>
    ''' False keeps the list advisory, so a value such as "sftp" can still be typed.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function 'GetStandardValuesExclusive 


End Class
