' Supplies a fixed drop-down list of format names for a string property in a PropertyGrid. The
' list is the pipe-separated constant split once into a shared array, which both the converter and
' the Values property expose.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace UtilityLibrary

    ''' <summary>
    ''' DateTime Format String
    ''' </summary>
    Public Class FormatStringList
        Inherits StringConverter

        ''' <summary>
        ''' Formatting String
        ''' </summary>
        ''' <remarks></remarks>
        Public Const Formats As String = "None|General Date|Short Date|Long Date|Medium Date|Long Time|Medium Time|Short Time|Yes/No|True/False|On/Off|Scientific|Percent|Currency|General Number|Fixed|Standard|Hexadecimal|Octal"
        Public Const Delimiter As String = "|"

        ''' <summary>
        ''' Built once, when the class is first used. The constant holds 19 names, so this array has
        ''' 19 entries unless Values replaces it.
        ''' </summary>
        Private Shared fs() As String = Split(Formats, Delimiter)

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return New StandardValuesCollection(FormatStringList.fs)
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            ' Returning True limits the grid to the listed names, so free text cannot be typed.
            Return True
        End Function

        <XmlIgnore()> _
        Public Shared Property Values() As String()
            Get
                Return FormatStringList.fs
            End Get
            Set(ByVal value As String())
                ' Replacing the array changes the choices that every later GetStandardValues call
                ' offers, for all properties using this converter.
                FormatStringList.fs = value
            End Set
        End Property

    End Class
End Namespace
