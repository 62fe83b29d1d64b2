Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Web
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization

Namespace DataReportEngine
    ''' <summary>
    ''' SchemeList extends the StringConverter to create a list of 
    ''' registered Schemes of the application.
    ''' </summary>
    Public Class SchemeList
        Inherits System.ComponentModel.StringConverter

#Region "Fields"

        ''' <summary>
        ''' This list is shared by every grid in the process; assigning Items replaces it for all of
        ''' them.
        ''' </summary>
        Private Shared mSchemeList() As String = _
        New String() {"http", "https", "file", "ftp"}
#End Region

#Region "Properties"
        ''' <summary>
        ''' Gets the standard Schemes List
        ''' </summary>
        <XmlIgnore()>
        Public Shared Property Items() As String()
            Get
                Return mSchemeList
            End Get
            Set(ByVal value As String())
                mSchemeList = value
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Items is read at call time, so a change shows the next time the list opens.
        ''' </summary>
        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            'We return the list of registered schemes
            Return New StandardValuesCollection(Items)
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            'We have a list of values to display so return true
            Return True
        End Function

        ''' <summary>
        ''' False lets the user type a scheme that is not in the list; the text is passed through as
        ''' typed.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            'We can add our own values to the list so return false
            Return False
        End Function
#End Region

    End Class

End Namespace
