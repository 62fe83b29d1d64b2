' String converter that tells a property grid the value comes from a fixed set of choices, so the
' grid offers a drop-down list.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Management
Imports System.Windows.Forms.Design

''' <summary>
''' Converts the printerid to a value
''' </summary>
Public Class PrinterSelectionConverter
    Inherits StringConverter

#Region " Methods "

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returning True makes the list exclusive, so the grid accepts only listed entries and not
    ''' typed text.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return Nothing
    End Function

#End Region

End Class
