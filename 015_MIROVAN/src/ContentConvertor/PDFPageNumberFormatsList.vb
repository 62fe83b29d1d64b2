' Supplies a property grid with a fixed drop-down of five page-number formats for PDF output. The
' shared array is built the first time PageNumberFormatsList is read, and every later read returns
' that same array. GetStandardValues wraps the array for the grid. Because the list is exclusive,
' the property can only take one of those five strings.
Imports System.ComponentModel
Namespace ContentConvertor
Public Class PDFPageNumberFormatsList
    Inherits StringConverter

    ''' <summary>
    ''' Stays Nothing until PageNumberFormatsList is first read, and is shared by all instances.
    ''' </summary>
    Private Shared formatsList() As String

    <Xml.Serialization.XmlIgnore()> _
    Public Shared ReadOnly Property PageNumberFormatsList() As String()
        Get
            ' [page] and [topage] are the PDF renderer's tokens for this page and the last one.
            If formatsList Is Nothing Then
                formatsList = New String() {"Page [page] of [topage]", "Page [page]", "[page] of [topage]", "[page] / [topage]", "[page]"}
            End If
            ' Arrays are references, so changing an element here changes the list for every later
            ' caller.
            Return formatsList
        End Get
    End Property

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

        ' Each call builds a new collection around the same shared array, so the drop-down lists
        ' the formats in declared order, with "Page [page] of [topage]" first.
        Return New StandardValuesCollection(PageNumberFormatsList)
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True

    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True

    End Function

End Class
End Namespace
