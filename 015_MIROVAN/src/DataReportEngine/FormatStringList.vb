' Gives property editors a fixed drop-down list of format names in place of free text. The list is
' built once by splitting the Formats string on the delimiter, and it is held in one shared array,
' so setting Values changes the choices for every property using this converter.
Imports System.ComponentModel
Imports System.Drawing.Design
Namespace DataReportEngine
Public Class FormatStringList
    Inherits StringConverter
#Region "Variables"
    Public Const Delimiter As String = "|"
    Public Const Formats As String = "None|General Date|Short Date|Long Date|Medium Date|Long Time|Medium Time|Short Time|Yes/No|True/False|On/Off|Scientific|Percent|Currency|General Number|Fixed|Standard|Hexadecimal|Octal"
    ''' <summary>
    ''' Split at "|" gives nineteen entries, "None" first.
    ''' </summary>
    Private Shared _formats() As String = Split(Formats, Delimiter)
#End Region
#Region "Properties"
    <Xml.Serialization.XmlIgnore()>
    Public Shared Property Values() As String()
        Get
            Return _formats
        End Get
        Set(ByVal value As String())
            _formats = value
        End Set
    End Property
#End Region
#Region "Public Methods"
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Return New StandardValuesCollection((_formats))
    End Function
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' True limits the editor to the listed names, so typed values outside the list are refused.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
#End Region

End Class
End Namespace
