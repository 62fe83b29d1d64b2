' Defines a string type converter that tells a property grid it has a fixed list of standard
' values. The grid then shows a drop-down, and the entry must come from that list.
' GetStandardValues gives the list to the grid. The shared Fonts property and LoadList belong to
' the class, and all instances share them.
Imports System.Web
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Xml
Imports <xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">


Namespace ContentConvertor
Public Class FontList
    Inherits StringConverter

    Private Shared fontNames As String()

    <Xml.Serialization.XmlIgnore()> _
    Public Shared ReadOnly Property Fonts() As String()
        Get

            Return Nothing

        End Get
    End Property

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

        Return Nothing
    End Function

    ''' <summary>
    ''' Returning True makes the grid show a drop-down of standard values for the property.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True

    End Function
    ''' <summary>
    ''' Returning True makes the list exclusive, so the grid offers no free-text entry beside it.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True

    End Function

    Public Shared Sub LoadList()

    End Sub

End Class
End Namespace
